' Stand-in for ComponentOne's C1.Win.C1FlexGrid.Classic.C1FlexGridClassic (not served by any registry):
' a read-only DataGridView addressed the classic way, row 0 being the header row.
Namespace C1.Win.C1FlexGrid

    Public Enum VisualStyle
        Office2010Blue
    End Enum

End Namespace

Namespace C1.Win.C1FlexGrid.Classic

    Public Enum SelModeSettings
        ByRow
        ListBox
    End Enum

    Public Class C1FlexGridClassic
        Inherits DataGridView

        ''' <summary>
        ''' From ColumnInfo down to VisualStyle, these properties are only stored in this stub and
        ''' change nothing on screen, while ComponentOne's grid applies them, for instance
        ''' ExtendLastCol stretching the last column to the grid's width and FixedCols keeping
        ''' columns fixed at the left.
        ''' </summary>
        Public Property ColumnInfo As String
        Public Property ExtendLastCol As Boolean
        Public Property FixedCols As Integer
        Public Property GridColorFixed As Color
        Public Property NodeClosedPicture As Image
        Public Property NodeOpenPicture As Image
        Public Property OutlineCol As Integer
        Public Property StyleInfo As String
        Public Property TreeColor As Color
        Public Property VisualStyle As VisualStyle

        Private mSelectionMode As SelModeSettings
        Private mbNoRow As Boolean

        Public Sub New()
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            Me.ReadOnly = True
            RowHeadersVisible = False
            MyBase.MultiSelect = False
            MyBase.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        End Sub

        ''' <summary>Both settings pick whole rows; ListBox lets several be picked.</summary>
        Public Shadows Property SelectionMode As SelModeSettings
            Get
                Return mSelectionMode
            End Get
            Set(value As SelModeSettings)
                mSelectionMode = value
                MyBase.MultiSelect = (value = SelModeSettings.ListBox)
            End Set
        End Property

        Public Property RowHeightMin As Integer
            Get
                Return RowTemplate.Height
            End Get
            Set(value As Integer)
                RowTemplate.Height = value
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return ColumnCount
            End Get
            Set(value As Integer)
                ColumnCount = value
            End Set
        End Property

        ''' <summary>The header row counts: 1 is an empty grid, and setting 1 leaves only the header.</summary>
        Public Shadows Property Rows As Integer
            Get
                Return MyBase.Rows.Count + 1
            End Get
            Set(value As Integer)
                Do While MyBase.Rows.Count > value - 1
                    MyBase.Rows.RemoveAt(MyBase.Rows.Count - 1)
                Loop
                If value - 1 > MyBase.Rows.Count Then MyBase.Rows.Add(value - 1 - MyBase.Rows.Count)
            End Set
        End Property

        ''' <summary>The picked row, counted from 1; 0 when none is picked, which lasts until a row is clicked.</summary>
        Public Property Row As Integer
            Get
                If CurrentCell Is Nothing OrElse SelectedRows.Count = 0 Then Return 0
                Return CurrentCell.RowIndex + 1
            End Get
            Set(value As Integer)
                mbNoRow = value < 1
                If mbNoRow Then
                    CurrentCell = Nothing
                    ClearSelection()
                Else
                    CurrentCell = MyBase.Rows(value - 1).Cells(0)
                    MyBase.Rows(value - 1).Selected = True
                End If
            End Set
        End Property

        ' Showing the grid would otherwise pick its first row.
        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If mbNoRow Then Row = 0
        End Sub

        Protected Overrides Sub OnCellMouseDown(e As DataGridViewCellMouseEventArgs)
            mbNoRow = False
            MyBase.OnCellMouseDown(e)
        End Sub

        Default Public Shadows Property Item(ByVal iRow As Integer, ByVal iCol As Integer) As String
            Get
                If iRow = 0 Then Return Columns(iCol).HeaderText
                Return MyBase.Rows(iRow - 1).Cells(iCol).Value & ""
            End Get
            Set(value As String)
                If iRow = 0 Then
                    Columns(iCol).HeaderText = value
                Else
                    MyBase.Rows(iRow - 1).Cells(iCol).Value = value
                End If
            End Set
        End Property

        Public WriteOnly Property ColAlignment(ByVal iCol As Integer) As HorizontalAlignment
            Set(value As HorizontalAlignment)
                Dim vAlign As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft
                If value = HorizontalAlignment.Center Then vAlign = DataGridViewContentAlignment.MiddleCenter
                If value = HorizontalAlignment.Right Then vAlign = DataGridViewContentAlignment.MiddleRight
                Columns(iCol).DefaultCellStyle.Alignment = vAlign
                Columns(iCol).HeaderCell.Style.Alignment = vAlign
            End Set
        End Property

        ''' <summary>Adds a row after the last one, its cells given tab-separated.</summary>
        Public Sub AddItem(ByVal psItem As String)
            MyBase.Rows.Add(psItem.Split(ControlChars.Tab))
        End Sub

        ''' <summary>Fits the columns from iCol1 to iCol2 to their contents.</summary>
        Public Shadows Sub AutoSize(ByVal iCol1 As Integer, ByVal iCol2 As Integer)
            For iCol As Integer = iCol1 To Math.Min(iCol2, ColumnCount - 1)
                AutoResizeColumn(iCol, DataGridViewAutoSizeColumnMode.AllCells)
            Next
        End Sub
    End Class

End Namespace
