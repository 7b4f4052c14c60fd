' Stand-in for the VSPrinter print-preview control (VSPrinter8Lib, a renderer not served by any registry):
' the document is laid out as text, one line a paragraph or table row, and shown as the preview.
' Widths are in twips; one character of the preview stands for 120 twips.
Namespace VSPrinter8Lib

    Public Enum TextAlignSettings
        Center = 1
        Left = 6
    End Enum

    Public Class VSPrinter
        Inherits TextBox

        Private Const TWIPS_CHAR As Integer = 120
        Private mLines As New List(Of String)

        Public Property Device As String = ""
        Public Property TableSep As String = "|;"
        Public Property MarginLeft As Integer = 720
        Public Property MarginRight As Integer = 720
        Public Property PaperWidth As Integer = 11906
        Public Property LineSpacing As Integer = 100
        Public Property SpaceBefore As Integer
        Public Property FontSize As Single = 10
        Public Shadows Property TextAlign As TextAlignSettings = TextAlignSettings.Left

        Public Sub New()
            Multiline = True
            Me.ReadOnly = True
            ScrollBars = ScrollBars.Both
            WordWrap = False
            Font = New Font(FontFamily.GenericMonospace, 10)
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            SelectionLength = 0
        End Sub

        Public Sub StartDoc()
            mLines.Clear()
            Text = ""
        End Sub

        Public Sub EndDoc()
            Text = String.Join(vbCrLf, mLines)
        End Sub

        ''' <summary>A line's height in twips; setting it further down leaves blank lines.</summary>
        Public Property CurrentY As Integer
            Get
                Return mLines.Count * 240
            End Get
            Set(value As Integer)
                Do While value - CurrentY >= 120
                    mLines.Add("")
                Loop
            End Set
        End Property

        ''' <summary>Each line of the text, aligned between the margins.</summary>
        Public WriteOnly Property Paragraph As String
            Set(value As String)
                Dim iWidth As Integer = (PaperWidth - MarginLeft - MarginRight) \ TWIPS_CHAR
                For Each sLine As String In value.Replace(vbCrLf, vbLf).Split(vbLf)
                    If TextAlign = TextAlignSettings.Center Then sLine = Pad(sLine, iWidth, "^")
                    mLines.Add(Space(MarginLeft \ TWIPS_CHAR) & sLine.TrimEnd())
                Next
            End Set
        End Property

        ''' <summary>
        ''' psFormat gives each column's alignment (&lt; left, ^ centred, &gt; right) and width, e.g. "&gt;1400#&gt;900;";
        ''' the header and body are rows of cells split by TableSep. pbNoHeader leaves the header out.
        ''' </summary>
        Public Sub AddTable(ByVal psFormat As String, ByVal psHeader As String, ByVal psBody As String, _
                            Optional ByVal pvHeaderShade As Object = Nothing, Optional ByVal pvBodyShade As Object = Nothing, _
                            Optional ByVal pbNoHeader As Boolean = False)
            Dim sCols() As String = Split(psFormat.TrimEnd(TableSep(1)), TableSep(0))
            If Not pbNoHeader Then AddRows(sCols, psHeader)
            AddRows(sCols, psBody)
        End Sub

        Private Sub AddRows(ByVal sCols() As String, ByVal psRows As String)
            For Each sRow As String In psRows.Split(TableSep(1))
                If sRow = "" Then Continue For
                Dim sCells() As String = sRow.Split(TableSep(0))
                Dim sLine As String = Space(MarginLeft \ TWIPS_CHAR)
                For i As Integer = 0 To Math.Min(sCols.Length, sCells.Length) - 1
                    sLine &= Pad(sCells(i), Val(sCols(i).TrimStart("<"c, "^"c, ">"c)) \ TWIPS_CHAR, sCols(i).Substring(0, 1))
                Next
                mLines.Add(sLine.TrimEnd())
            Next
        End Sub

        ''' <summary>Pads the text to a width in characters; a CJK character takes two.</summary>
        Private Shared Function Pad(ByVal psText As String, ByVal iWidth As Integer, ByVal psAlign As String) As String
            Dim iLen As Integer = 0
            For Each c As Char In psText
                iLen += If(AscW(c) >= &H2E80, 2, 1)
            Next
            Dim iFill As Integer = Math.Max(0, iWidth - iLen)
            Select Case psAlign
                Case ">" : Return Space(iFill) & psText
                Case "^" : Return Space(iFill \ 2) & psText & Space(iFill - iFill \ 2)
                Case Else : Return psText & Space(iFill)
            End Select
        End Function
    End Class

End Namespace
