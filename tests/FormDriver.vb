<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's main form on a UI thread of its own, as the program starts it, answers the
''' message boxes and file dialogs that it shows, and reaches its private members by reflection.
''' </summary>
Friend Class FormDriver

    ''' <summary>
    ''' Finds private and public, instance and shared members alike, so the tests reach the form's
    ''' private fields and methods and the dialogs' inner fields.
    ''' </summary>
    Private Const Any As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>
    ''' Built with the driver, which Run creates on its own thread, so the form and its controls
    ''' belong to that thread.
    ''' </summary>
    Public ReadOnly Form As New ST5540Mem.ST5540Memory
    ' The text of each message box shown, and the answers to give, in order: a DialogResult for a
    ' message box (OK when none is queued), a path for a file dialog.
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' A file dialog always dequeues, so a test must enqueue a path before the call that opens one.
    ''' </summary>
    Public ReadOnly Answers As New Queue(Of Object)
    ''' <summary>
    ''' A modal dialog blocks the test body inside the call that shows it, but this timer still
    ''' ticks in the dialog's message loop, which lets AnswerDialogs close it.
    ''' </summary>
    Private WithEvents m_Timer As New Timer With {.Interval = 50}

    Public Shared Sub Run(ByVal body As Action(Of FormDriver))
        Dim failure As Exception = Nothing
        ' The body runs on a new STA thread; whatever it throws is stored here and rethrown on the
        ' calling thread by ExceptionDispatchInfo, keeping its stack trace.
        Dim ui As New Threading.Thread(
            Sub()
                Try
                    Dim driver As New FormDriver
                    Try
                        driver.m_Timer.Start()
                        driver.Form.Show()
                        body(driver)
                    Finally
                        ' Done even when the body threw, so no form or timer of this test is left
                        ' behind for the next one.
                        driver.m_Timer.Stop()
                        driver.SetField("ForceClose", True)
                        driver.Form.Close()
                    End Try
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        ' WinForms file dialogs need a single-threaded apartment.
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.Start()
        ' Tests also run one at a time, because the assembly attribute turns off test
        ' parallelization: they share the settings object and the serial link.
        ui.Join()
        If failure IsNot Nothing Then
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        End If
    End Sub

    Public Shared Function Setting(ByVal name As String) As Object
        ' Reads MySettings.Default, the one shared settings instance, so a value set by a test is
        ' seen by the form and by later tests until it is set back.
        Return SettingsProperty(name).GetValue(SettingsDefault())
    End Function

    Public Shared Sub SetSetting(ByVal name As String, ByVal value As Object)
        SettingsProperty(name).SetValue(SettingsDefault(), value)
    End Sub

    Private Shared Function SettingsProperty(ByVal name As String) As PropertyInfo
        Return SettingsDefault().GetType().GetProperty(name)
    End Function

    Private Shared Function SettingsDefault() As Object
        Return GetType(ST5540Mem.ST5540Memory).Assembly.GetType("ST5540Mem.My.MySettings").GetProperty("Default").GetValue(Nothing)
    End Function

    Public Shared Function Resource(ByVal name As String) As String
        ' Looks up the string by property name in the program's generated resources class, to
        ' compare with texts the form shows.
        Return CStr(GetType(ST5540Mem.ST5540Memory).Assembly.GetType("ST5540Mem.My.Resources.Resources").GetProperty(name, Any).GetValue(Nothing))
    End Function

    Public Function Field(ByVal name As String) As Object
        Return GetType(ST5540Mem.ST5540Memory).GetField(name, Any).GetValue(Form)
    End Function

    Public Sub SetField(ByVal name As String, ByVal value As Object)
        GetType(ST5540Mem.ST5540Memory).GetField(name, Any).SetValue(Form, value)
    End Sub

    Public Function Control(Of T)(ByVal name As String) As T
        ' VB keeps each WithEvents control in a field named with a leading underscore behind its
        ' property, so "ListBox1" is read from "_ListBox1".
        Return CType(Field("_" & name), T)
    End Function

    ''' <summary>
    ''' Calls a private method of the form; an event handler gets a sender and EventArgs.Empty.
    ''' </summary>
    Public Function CallForm(ByVal name As String, ByVal ParamArray args() As Object) As Object
        Dim method As MethodInfo = GetType(ST5540Mem.ST5540Memory).GetMethod(name, Any)
        ' Any method with two parameters that is called with no args is treated as a handler. An
        ' exception thrown inside it comes back from Invoke wrapped in TargetInvocationException.
        If method.GetParameters().Length = 2 And args.Length = 0 Then
            args = New Object() {Form, EventArgs.Empty}
        End If
        Return method.Invoke(Form, args)
    End Function

    Public Function Items(ByVal listname As String) As String()
        Return Control(Of ListBox)(listname).Items.Cast(Of String)().ToArray()
    End Function

    Public Function GridRows() As String()
        ' Each row becomes "header:cells", for example "1:+012.5E-3,PASS,...", with the header
        ' trimmed, which is the shape of the tests' expected strings.
        Return Control(Of DataGridView)("DataGridView1").Rows.Cast(Of DataGridViewRow)().
            Select(Function(row) CStr(row.HeaderCell.Value).Trim() & ":" & String.Join(",", row.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)))).ToArray()
    End Function

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs) Handles m_Timer.Tick
        Dim dialog As FileDialog
        Dim shown As Form

        ' ToList copies the open forms first, because answering a box closes it and changes
        ' Application.OpenForms during the loop.
        For Each shown In Application.OpenForms.Cast(Of Form)().ToList()
            ' The message box form and its text field are reached by name. A box whose
            ' DialogResult is already set is closing, and is neither recorded nor answered twice.
            If shown.GetType().Name = "MessageBoxForm" And shown.Visible And shown.DialogResult = DialogResult.None Then
                Messages.Add(CStr(shown.GetType().GetField("msgbox_text", Any).GetValue(shown)))
                ' Setting DialogResult on a modal form closes it and makes ShowDialog return that
                ' value.
                shown.DialogResult = If(Answers.Count > 0, CType(Answers.Dequeue(), DialogResult), DialogResult.OK)
            End If
        Next
        For Each dialog In {Control(Of FileDialog)("OpenFileDialog1"), Control(Of FileDialog)("SaveFileDialog1")}
            ' The dialog's inner form, name box and open/save button are private fields. Filling
            ' the box and clicking the button accepts the queued path as if it were typed.
            shown = CType(GetType(FileDialog).GetField("form", Any).GetValue(dialog), Form)
            If shown.Visible Then
                CType(GetType(FileDialog).GetField("fileNameComboBox", Any).GetValue(dialog), ComboBox).Text = CStr(Answers.Dequeue())
                CType(GetType(FileDialog).GetField("openSaveButton", Any).GetValue(dialog), Button).PerformClick()
            End If
        Next
    End Sub

End Class
