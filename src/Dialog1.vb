''' <summary>
''' A dialog shown without blocking the caller: Show2 clears CancelFlg and brings it to the front,
''' and the OK button sets CancelFlg and closes it.
''' </summary>
Public Class Dialog1

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        CancelFlg = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Public Sub setDialogText(ByVal text As String)
        Me.Text = text
    End Sub

    Public Sub setMsgText(ByVal text As String, ByVal btntext As String)
        Me.Label1.Text = text
        Me.OK_Button.Text = btntext
        ' DoEvents repaints the new text while the caller keeps working.
        My.Application.DoEvents()
    End Sub

    Public Sub Show2()
        Me.Show()
        CancelFlg = False
        Me.BringToFront()
        My.Application.DoEvents()
    End Sub

    Private Sub Dialog1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Needs Owner set. Centers on it: an owner at X 100 and width 800 with a dialog width of
        ' 300 puts the dialog at X 350.
        Me.Location = New Point(Me.Owner.Location.X + (Me.Owner.Width - Me.Width) / 2, Me.Owner.Location.Y + (Me.Owner.Height - Me.Height) / 2)
    End Sub
End Class
