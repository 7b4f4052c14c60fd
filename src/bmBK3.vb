''' <summary>
''' The shop's globals, filled at the start, and the settings of check boxes.
''' </summary>
Public Module bmBK3
    Public gOPDate As String = ""
    Public gPOSID As String = ""
    Public gStoreID As String = ""
    Public gvCustApp As String = ""

    ''' <summary>
    ''' Opens the database and fills the globals. The start calls it before the form is made.
    ''' </summary>
    Public Sub InitGlobals(ByVal psUserID As String)
        bmBase.gUserID = psUserID
        bmBase.LLID = GetSetting("AP7", "BK3", "LLID", "")
        gPOSID = GetSetting("AP7", "BK3", "POSID", "01")
        FitsDB.OpenDB()
        If Not FitsDB.goFC.GetParamValue("StoreID", gStoreID) Then gStoreID = ""
        If Not FitsDB.goFC.GetParamValue("CustApp", gvCustApp) Then gvCustApp = ""
        If Not FitsDB.goFC.GetParamValue("OPDate", gOPDate) Then gOPDate = Format(Today, "yyyy/MM/dd")
    End Sub

    ''' <summary>
    ''' Saves the box's state, "Y" when checked, under psKey; "" names it after the box, less its "chk" prefix.
    ''' </summary>
    Public Sub SetChkSetting(ByVal pChk As CheckBox, ByVal psKey As String)
        If psKey = "" Then psKey = Mid(pChk.Name, 4)
        SaveSetting("AP7", App.EXEName, psKey, If(pChk.Checked, "Y", "N"))
    End Sub
End Module
