''' <summary>
''' A message with OK; the dialogs frmSure, frmNumKey and frmDate build on it.
''' </summary>
Public Class frmMsg
    Inherits Form

    Friend lblMsg As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
    Friend pnlButton As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 52, .FlowDirection = FlowDirection.RightToLeft}
    Friend cmdOK As New Button With {.Name = "cmdOK", .Text = "確定", .Size = New Size(100, 42), .DialogResult = DialogResult.OK}
    Friend cmdCancel As New Button With {.Name = "cmdCancel", .Text = "取消", .Size = New Size(100, 42), .DialogResult = DialogResult.Cancel, .Visible = False}

    Public Sub New()
        Me.Font = New Font("新細明體", 14.0!)
        Me.ClientSize = New Size(420, 200)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.AcceptButton = cmdOK
        Me.CancelButton = cmdCancel
        pnlButton.Controls.Add(cmdCancel)
        pnlButton.Controls.Add(cmdOK)
        Me.Controls.Add(lblMsg)
        Me.Controls.Add(pnlButton)
    End Sub

    ''' <summary>
    ''' Puts ctl in the place of the message, above the buttons.
    ''' </summary>
    Friend Sub SetBody(ByVal ctl As Control)
        lblMsg.Visible = False
        Me.Controls.Add(ctl)
        ctl.BringToFront()
    End Sub

    ''' <summary>
    ''' Shows the message until a button is pressed; True for OK. The callers all pass pbFlag False.
    ''' </summary>
    Public Function ShowMsg(ByVal psMsg As String, ByVal psTitle As String, ByVal pbFlag As Boolean) As Boolean
        Me.lblMsg.Text = psMsg
        Me.Text = If(psTitle = "", App.EXEName, psTitle)
        Return Me.ShowDialog() = DialogResult.OK
    End Function
End Class
