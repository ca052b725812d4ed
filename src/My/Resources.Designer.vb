Namespace My.Resources

    ''' <summary>
    ''' The program's texts, looked up in Resources.resx by name.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ST5540Mem.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Str1050() As String
            Get
                Return ResourceManager.GetString("Str1050")
            End Get
        End Property

        Friend ReadOnly Property Str1051() As String
            Get
                Return ResourceManager.GetString("Str1051")
            End Get
        End Property

        Friend ReadOnly Property Str1052() As String
            Get
                Return ResourceManager.GetString("Str1052")
            End Get
        End Property

        Friend ReadOnly Property Str1053() As String
            Get
                Return ResourceManager.GetString("Str1053")
            End Get
        End Property

        Friend ReadOnly Property Str1054() As String
            Get
                Return ResourceManager.GetString("Str1054")
            End Get
        End Property

        Friend ReadOnly Property Str1055() As String
            Get
                Return ResourceManager.GetString("Str1055")
            End Get
        End Property

        Friend ReadOnly Property Str1056() As String
            Get
                Return ResourceManager.GetString("Str1056")
            End Get
        End Property

        Friend ReadOnly Property Str1057() As String
            Get
                Return ResourceManager.GetString("Str1057")
            End Get
        End Property

        Friend ReadOnly Property Str1058() As String
            Get
                Return ResourceManager.GetString("Str1058")
            End Get
        End Property

        Friend ReadOnly Property Str1059() As String
            Get
                Return ResourceManager.GetString("Str1059")
            End Get
        End Property

        Friend ReadOnly Property Str1100() As String
            Get
                Return ResourceManager.GetString("Str1100")
            End Get
        End Property

        Friend ReadOnly Property Str1101() As String
            Get
                Return ResourceManager.GetString("Str1101")
            End Get
        End Property

        Friend ReadOnly Property Str1102() As String
            Get
                Return ResourceManager.GetString("Str1102")
            End Get
        End Property

        Friend ReadOnly Property Str1103() As String
            Get
                Return ResourceManager.GetString("Str1103")
            End Get
        End Property

        Friend ReadOnly Property Str1104() As String
            Get
                Return ResourceManager.GetString("Str1104")
            End Get
        End Property

        Friend ReadOnly Property Str1105() As String
            Get
                Return ResourceManager.GetString("Str1105")
            End Get
        End Property

        Friend ReadOnly Property Str1106() As String
            Get
                Return ResourceManager.GetString("Str1106")
            End Get
        End Property

        Friend ReadOnly Property Str1107() As String
            Get
                Return ResourceManager.GetString("Str1107")
            End Get
        End Property

        Friend ReadOnly Property Str1108() As String
            Get
                Return ResourceManager.GetString("Str1108")
            End Get
        End Property

        Friend ReadOnly Property Str1109() As String
            Get
                Return ResourceManager.GetString("Str1109")
            End Get
        End Property

        Friend ReadOnly Property Str1110() As String
            Get
                Return ResourceManager.GetString("Str1110")
            End Get
        End Property

        Friend ReadOnly Property Str1111() As String
            Get
                Return ResourceManager.GetString("Str1111")
            End Get
        End Property

        Friend ReadOnly Property Str1112() As String
            Get
                Return ResourceManager.GetString("Str1112")
            End Get
        End Property

        Friend ReadOnly Property Str1113() As String
            Get
                Return ResourceManager.GetString("Str1113")
            End Get
        End Property

        Friend ReadOnly Property Str1114() As String
            Get
                Return ResourceManager.GetString("Str1114")
            End Get
        End Property

        Friend ReadOnly Property Str1115() As String
            Get
                Return ResourceManager.GetString("Str1115")
            End Get
        End Property

        Friend ReadOnly Property Str1116() As String
            Get
                Return ResourceManager.GetString("Str1116")
            End Get
        End Property

        Friend ReadOnly Property Str1117() As String
            Get
                Return ResourceManager.GetString("Str1117")
            End Get
        End Property

        Friend ReadOnly Property Str1118() As String
            Get
                Return ResourceManager.GetString("Str1118")
            End Get
        End Property

        Friend ReadOnly Property Str1119() As String
            Get
                Return ResourceManager.GetString("Str1119")
            End Get
        End Property

        Friend ReadOnly Property Str1150() As String
            Get
                Return ResourceManager.GetString("Str1150")
            End Get
        End Property

        Friend ReadOnly Property Str1151() As String
            Get
                Return ResourceManager.GetString("Str1151")
            End Get
        End Property

        Friend ReadOnly Property Str1152() As String
            Get
                Return ResourceManager.GetString("Str1152")
            End Get
        End Property

        Friend ReadOnly Property Str1153() As String
            Get
                Return ResourceManager.GetString("Str1153")
            End Get
        End Property

        Friend ReadOnly Property Str1154() As String
            Get
                Return ResourceManager.GetString("Str1154")
            End Get
        End Property

        Friend ReadOnly Property Str1155() As String
            Get
                Return ResourceManager.GetString("Str1155")
            End Get
        End Property

        Friend ReadOnly Property Str1156() As String
            Get
                Return ResourceManager.GetString("Str1156")
            End Get
        End Property

        Friend ReadOnly Property Str1157() As String
            Get
                Return ResourceManager.GetString("Str1157")
            End Get
        End Property

        Friend ReadOnly Property Str1158() As String
            Get
                Return ResourceManager.GetString("Str1158")
            End Get
        End Property

        Friend ReadOnly Property Str1159() As String
            Get
                Return ResourceManager.GetString("Str1159")
            End Get
        End Property

        Friend ReadOnly Property Str1160() As String
            Get
                Return ResourceManager.GetString("Str1160")
            End Get
        End Property

        Friend ReadOnly Property Str1161() As String
            Get
                Return ResourceManager.GetString("Str1161")
            End Get
        End Property

        Friend ReadOnly Property Str1162() As String
            Get
                Return ResourceManager.GetString("Str1162")
            End Get
        End Property

        Friend ReadOnly Property Str1220() As String
            Get
                Return ResourceManager.GetString("Str1220")
            End Get
        End Property

        Friend ReadOnly Property Str1221() As String
            Get
                Return ResourceManager.GetString("Str1221")
            End Get
        End Property

        Friend ReadOnly Property Str1222() As String
            Get
                Return ResourceManager.GetString("Str1222")
            End Get
        End Property

        Friend ReadOnly Property Str1223() As String
            Get
                Return ResourceManager.GetString("Str1223")
            End Get
        End Property

        Friend ReadOnly Property Str1224() As String
            Get
                Return ResourceManager.GetString("Str1224")
            End Get
        End Property

        Friend ReadOnly Property Str1225() As String
            Get
                Return ResourceManager.GetString("Str1225")
            End Get
        End Property

        Friend ReadOnly Property Str1300() As String
            Get
                Return ResourceManager.GetString("Str1300")
            End Get
        End Property

        Friend ReadOnly Property Str1301() As String
            Get
                Return ResourceManager.GetString("Str1301")
            End Get
        End Property

        Friend ReadOnly Property Str1302() As String
            Get
                Return ResourceManager.GetString("Str1302")
            End Get
        End Property

        Friend ReadOnly Property Str1303() As String
            Get
                Return ResourceManager.GetString("Str1303")
            End Get
        End Property

        Friend ReadOnly Property Str1304() As String
            Get
                Return ResourceManager.GetString("Str1304")
            End Get
        End Property

        Friend ReadOnly Property Str1305() As String
            Get
                Return ResourceManager.GetString("Str1305")
            End Get
        End Property

        Friend ReadOnly Property Str1306() As String
            Get
                Return ResourceManager.GetString("Str1306")
            End Get
        End Property

        Friend ReadOnly Property Str1307() As String
            Get
                Return ResourceManager.GetString("Str1307")
            End Get
        End Property

        Friend ReadOnly Property Str1308() As String
            Get
                Return ResourceManager.GetString("Str1308")
            End Get
        End Property

        Friend ReadOnly Property Str1309() As String
            Get
                Return ResourceManager.GetString("Str1309")
            End Get
        End Property

        Friend ReadOnly Property Str1320() As String
            Get
                Return ResourceManager.GetString("Str1320")
            End Get
        End Property

        Friend ReadOnly Property Str1321() As String
            Get
                Return ResourceManager.GetString("Str1321")
            End Get
        End Property

        Friend ReadOnly Property Str1350() As String
            Get
                Return ResourceManager.GetString("Str1350")
            End Get
        End Property

        Friend ReadOnly Property Str1351() As String
            Get
                Return ResourceManager.GetString("Str1351")
            End Get
        End Property

        Friend ReadOnly Property Str1352() As String
            Get
                Return ResourceManager.GetString("Str1352")
            End Get
        End Property

        Friend ReadOnly Property Str1353() As String
            Get
                Return ResourceManager.GetString("Str1353")
            End Get
        End Property

        Friend ReadOnly Property Str1354() As String
            Get
                Return ResourceManager.GetString("Str1354")
            End Get
        End Property

        Friend ReadOnly Property Str1355() As String
            Get
                Return ResourceManager.GetString("Str1355")
            End Get
        End Property

        Friend ReadOnly Property Str1356() As String
            Get
                Return ResourceManager.GetString("Str1356")
            End Get
        End Property

        Friend ReadOnly Property Str1357() As String
            Get
                Return ResourceManager.GetString("Str1357")
            End Get
        End Property

        Friend ReadOnly Property Str1358() As String
            Get
                Return ResourceManager.GetString("Str1358")
            End Get
        End Property

        Friend ReadOnly Property Str1359() As String
            Get
                Return ResourceManager.GetString("Str1359")
            End Get
        End Property

        Friend ReadOnly Property Str1360() As String
            Get
                Return ResourceManager.GetString("Str1360")
            End Get
        End Property

        Friend ReadOnly Property Str1361() As String
            Get
                Return ResourceManager.GetString("Str1361")
            End Get
        End Property

        Friend ReadOnly Property Str1362() As String
            Get
                Return ResourceManager.GetString("Str1362")
            End Get
        End Property

        Friend ReadOnly Property Str1363() As String
            Get
                Return ResourceManager.GetString("Str1363")
            End Get
        End Property

        Friend ReadOnly Property Str1364() As String
            Get
                Return ResourceManager.GetString("Str1364")
            End Get
        End Property

        Friend ReadOnly Property Str1400() As String
            Get
                Return ResourceManager.GetString("Str1400")
            End Get
        End Property

        Friend ReadOnly Property Str1401() As String
            Get
                Return ResourceManager.GetString("Str1401")
            End Get
        End Property

        Friend ReadOnly Property Str1402() As String
            Get
                Return ResourceManager.GetString("Str1402")
            End Get
        End Property

        Friend ReadOnly Property Str1403() As String
            Get
                Return ResourceManager.GetString("Str1403")
            End Get
        End Property

        Friend ReadOnly Property Str1404() As String
            Get
                Return ResourceManager.GetString("Str1404")
            End Get
        End Property

    End Module
End Namespace
