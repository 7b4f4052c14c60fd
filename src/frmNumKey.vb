''' <summary>
''' A numeric keypad: the prompt, a display, the digits, clear, OK and cancel.
''' </summary>
Public Class frmNumKey
    Inherits frmMsg

    Friend txtInput As New TextBox With {.Font = New Font("新細明體", 20.0!), .Dock = DockStyle.Top, .TextAlign = HorizontalAlignment.Right}
    Private pnlKey As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .Padding = New Padding(70, 4, 0, 0)}

    Public Sub New()
        Me.ClientSize = New Size(420, 420)
        lblMsg.Dock = DockStyle.Top
        lblMsg.Height = 40
        cmdCancel.Visible = True
        For Each sKey As String In New String() {"7", "8", "9", "4", "5", "6", "1", "2", "3", "0", "C"}
            Dim cmd As New Button With {.Name = "cmdKey" & sKey, .Text = sKey, .Size = New Size(86, 56)}
            AddHandler cmd.Click, AddressOf cmdKey_Click
            pnlKey.Controls.Add(cmd)
            pnlKey.SetFlowBreak(cmd, sKey Like "[963]")
        Next
        Me.Controls.Add(txtInput)
        Me.Controls.Add(pnlKey)
        lblMsg.SendToBack()
        pnlKey.BringToFront()
    End Sub

    Private Sub cmdKey_Click(sender As Object, e As EventArgs)
        If CType(sender, Button).Text = "C" Then
            txtInput.Text = ""
        Else
            txtInput.Text &= CType(sender, Button).Text
        End If
    End Sub

    ''' <summary>
    ''' Starts from psDefault; OK gives the keyed value back through psValue and True, cancel False with psValue untouched.
    ''' </summary>
    Public Function ShowInput(ByRef psValue As String, ByVal psPrompt As String, ByVal psDefault As String) As Boolean
        Me.txtInput.Text = psDefault
        If Not ShowMsg(psPrompt, "", False) Then Return False
        psValue = Me.txtInput.Text
        Return True
    End Function
End Class
