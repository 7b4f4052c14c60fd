''' <summary>
''' A question answered yes or no: ShowMsg gives True for yes.
''' </summary>
Public Class frmSure
    Inherits frmMsg

    Public Sub New()
        cmdOK.Text = _T("是", "")
        cmdCancel.Text = _T("否", "")
        cmdCancel.Visible = True
    End Sub
End Class
