<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives fmAP208 as a user does: the start's globals, clicks, and answers to the dialogs it opens.
''' </summary>
Public Module Helpers
    Private mbStarted As Boolean

    ''' <summary>The start's routine, once; then the tables are emptied and the parameters given set.</summary>
    Public Sub Reset(ParamArray psParams() As String)
        If Not mbStarted Then bmBK3.InitGlobals("T01")
        mbStarted = True
        bmBase.LLID = ""
        SQL("DELETE FROM OCHECK")
        SQL("DELETE FROM APLOG")
        SQL("DELETE FROM SYSPARAM WHERE ParamName <> 'StoreID'")
        For i As Integer = 0 To psParams.Length - 1 Step 2
            SQL("INSERT INTO SYSPARAM VALUES (@p0, @p1)", psParams(i), psParams(i + 1))
        Next
    End Sub

    Public Function SQL(ByVal psSQL As String, ParamArray pvParams() As Object) As FitsRS
        Return FitsDB.goFC.ExecuteSQL(psSQL, pvParams)
    End Function

    ''' <summary>Open bills of the day without a shift, numbered A1, A2, ...</summary>
    Public Sub AddOpenBills(ByVal iCount As Integer, Optional ByVal psUserID As String = "U1")
        For i As Integer = 1 To iCount
            SQL("INSERT INTO OCHECK (CheckNo, BillTime, POSID, UserID) VALUES (@p0, '2026/12/16 10:00', '01', @p1)", psUserID & "-A" & i, psUserID)
        Next
    End Sub

    Public Function NewForm() As fmAP208
        Dim frm As New fmAP208
        ' A dialog that no test answers is closed on the next tick after it is seen, so the test fails instead of hanging.
        Dim lstSeen As New List(Of Form), tmr As New Timer With {.Interval = 5000, .Enabled = True}
        AddHandler tmr.Tick, Sub()
                                 Dim lstOpen As List(Of Form) = Application.OpenForms.OfType(Of frmMsg).Cast(Of Form).ToList()
                                 lstOpen.Where(Function(f) lstSeen.Contains(f)).ToList().ForEach(Sub(f) f.Close())
                                 lstSeen = lstOpen
                             End Sub
        AddHandler frm.Disposed, Sub() tmr.Dispose()
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Public Sub Raise(ByVal ctl As Control, ByVal psEvent As String, Optional ByVal e As EventArgs = Nothing)
        ctl.GetType().GetMethod(psEvent, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, _
                                New Type() {If(e, EventArgs.Empty).GetType()}, Nothing).Invoke(ctl, New Object() {If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>A left click on the first cell of the grid's row (row 1 is the first under the header).</summary>
    Public Sub ClickRow(ByVal fg As DataGridView, ByVal iRow As Integer)
        Dim r As Drawing.Rectangle = fg.GetCellDisplayRectangle(0, iRow - 1, False)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, r.X + 3, r.Y + 3, 0)
        Raise(fg, "OnMouseDown", e)
        Raise(fg, "OnMouseUp", e)
        Raise(fg, "OnClick", e)
    End Sub

    ''' <summary>Answers the next dialog of type T that opens, while the caller's click waits on it.</summary>
    Public Sub Answer(Of T As Form)(ByVal action As Action(Of T))
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim frm As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible AndAlso f.GetType() Is GetType(T))
                                 If frm Is Nothing Then Exit Sub
                                 tmr.Stop()
                                 action(frm)
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>Keys psKeys on the keypad, then OK (or cancel).</summary>
    Public Sub AnswerKeypad(ByVal psKeys As String, Optional ByVal pbOK As Boolean = True)
        Answer(Of frmNumKey)(Sub(frm)
                                 For Each c As Char In psKeys
                                     CType(frm.Controls.Find("cmdKey" & c, True)(0), Button).PerformClick()
                                 Next
                                 If pbOK Then frm.cmdOK.PerformClick() Else frm.cmdCancel.PerformClick()
                             End Sub)
    End Sub

    ''' <summary>Answers the next message, question, preview or text window, and gives back its text.</summary>
    Public Function AnswerMsg(Of T As frmMsg)(Optional ByVal pbOK As Boolean = True) As Func(Of String)
        Dim sMsg As String = Nothing
        Answer(Of T)(Sub(frm)
                         sMsg = frm.lblMsg.Text & String.Concat(frm.Controls.OfType(Of TextBox).Select(Function(txt) txt.Text))
                         If pbOK Then frm.cmdOK.PerformClick() Else frm.cmdCancel.PerformClick()
                     End Sub)
        Return Function() sMsg
    End Function
End Module
