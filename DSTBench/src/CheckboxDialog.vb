''' <summary>
''' Shows a modal, fixed-size window with a message, an OK button and a checkbox, and returns
''' whether the box was ticked when the window closed. The caller's Height sizes the window, and the
''' label, button and checkbox are placed from it.
''' </summary>
Public NotInheritable Class CheckboxDialog
    Private Sub New()
    End Sub
    Public Shared Function ShowDialog(ByVal Title As String, ByVal ChkText As String, ByVal Msg As String, Optional Height As Integer = 190) As Boolean

        Dim form As New Form
        form.Width = 500
        form.Height = Height
        form.Text = Title
        form.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        form.MaximizeBox = False
        form.MinimizeBox = False
        form.StartPosition = FormStartPosition.CenterParent
        form.TopMost = True

        Dim lblMsg As New Label
        lblMsg.Top = 20
        lblMsg.Width = 450
        ' The label gets the window height minus 100; for example, the default 190 leaves 90
        ' pixels for the message, and the button and checkbox sit 80 above the bottom edge.
        lblMsg.Height = Height - 100
        lblMsg.Left = 20
        lblMsg.Text = Msg

        Dim btn As New Button
        btn.Text = "OK"
        btn.DialogResult = Windows.Forms.DialogResult.OK
        btn.Top = Height - 80
        btn.Left = 200

        Dim chk As New CheckBox
        chk.Text = ChkText
        chk.Width = 155
        chk.Top = Height - 80
        chk.Left = 10

        form.Controls.Add(lblMsg)
        form.Controls.Add(btn)
        form.Controls.Add(chk)

        form.ShowDialog()
        form.Dispose()

        ' This reads the checkbox's state however the window was closed, including by the
        ' title-bar X.
        Return chk.Checked

    End Function
End Class
