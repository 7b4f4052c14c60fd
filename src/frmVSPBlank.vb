Imports C1.Win.C1FlexGrid.Classic

''' <summary>
''' The print preview: vsp shows the document, fg keeps its lines as a grid; OK closes it.
''' </summary>
Public Class frmVSPBlank
    Inherits frmMsg

    Friend WithEvents vsp As New VSPrinter8Lib.VSPrinter With {.Dock = DockStyle.Fill}
    Friend WithEvents fg As New C1FlexGridClassic With {.Visible = False, .Cols = 3}

    Public Sub New()
        Me.Text = _T("預覽列印", "")
        Me.ClientSize = New Size(820, 600)
        Me.Controls.Add(fg)
        SetBody(vsp)
    End Sub

    ''' <summary>
    ''' Whether a printer of that name is installed on this machine.
    ''' </summary>
    Public Function IsPrinterInstalled(ByVal psName As String) As Boolean
        For Each sPrinter As String In Drawing.Printing.PrinterSettings.InstalledPrinters
            If sPrinter = psName Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Adds the line to fg: one row for each part ended by ";", its cells split on "#".
    ''' </summary>
    Public Sub AddFGLine(ByVal psLine As String)
        For Each sRow As String In psLine.TrimEnd(";"c).Split(";"c)
            Dim sCells() As String = sRow.Split("#"c)
            If sCells.Length > fg.Cols Then fg.Cols = sCells.Length
            fg.AddItem(Join(sCells, vbTab))
        Next
    End Sub
End Class
