<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmAP208
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmAP208))
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblProgID = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.TabPage = New C1.Win.C1Command.C1DockingTab()
        Me.pag0 = New C1.Win.C1Command.C1DockingTabPage()
        Me.cmdCancelShift = New System.Windows.Forms.Button()
        Me.txtCasher = New System.Windows.Forms.TextBox()
        Me.cmdCasher = New System.Windows.Forms.Button()
        Me.chkTM88form = New System.Windows.Forms.CheckBox()
        Me.cmdExec = New System.Windows.Forms.Button()
        Me.lblPOSID = New System.Windows.Forms.Label()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.elaSelectShiftID = New System.Windows.Forms.Button()
        Me.txtNewShiftID = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNewShiftName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtOpDate = New System.Windows.Forms.TextBox()
        Me.fg0 = New C1.Win.C1FlexGrid.Classic.C1FlexGridClassic()
        Me.pag1 = New C1.Win.C1Command.C1DockingTabPage()
        Me.fgList = New C1.Win.C1FlexGrid.Classic.C1FlexGridClassic()
        Me.pag2 = New C1.Win.C1Command.C1DockingTabPage()
        Me.txtCount9 = New System.Windows.Forms.TextBox()
        Me.cmdCount9 = New System.Windows.Forms.Button()
        Me.txtAmt8 = New System.Windows.Forms.TextBox()
        Me.txtCount8 = New System.Windows.Forms.TextBox()
        Me.cmdCount8 = New System.Windows.Forms.Button()
        Me.txtAmt7 = New System.Windows.Forms.TextBox()
        Me.txtCount7 = New System.Windows.Forms.TextBox()
        Me.cmdCount7 = New System.Windows.Forms.Button()
        Me.txtAmt6 = New System.Windows.Forms.TextBox()
        Me.txtCount6 = New System.Windows.Forms.TextBox()
        Me.cmdCount6 = New System.Windows.Forms.Button()
        Me.txtAmt5 = New System.Windows.Forms.TextBox()
        Me.txtCount5 = New System.Windows.Forms.TextBox()
        Me.cmdCount5 = New System.Windows.Forms.Button()
        Me.txtAmt4 = New System.Windows.Forms.TextBox()
        Me.txtCount4 = New System.Windows.Forms.TextBox()
        Me.cmdCount4 = New System.Windows.Forms.Button()
        Me.txtAmt3 = New System.Windows.Forms.TextBox()
        Me.txtCount3 = New System.Windows.Forms.TextBox()
        Me.cmdCount3 = New System.Windows.Forms.Button()
        Me.txtAmt2 = New System.Windows.Forms.TextBox()
        Me.txtCount2 = New System.Windows.Forms.TextBox()
        Me.cmdCount2 = New System.Windows.Forms.Button()
        Me.txtAmt1 = New System.Windows.Forms.TextBox()
        Me.txtCount1 = New System.Windows.Forms.TextBox()
        Me.cmdCount1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAmt = New System.Windows.Forms.TextBox()
        Me.txtCount = New System.Windows.Forms.TextBox()
        Me.cmdCount = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCashTotal = New System.Windows.Forms.TextBox()
        Me.cmdCashList = New System.Windows.Forms.Button()
        Me.fgEdit = New C1.Win.C1FlexGrid.Classic.C1FlexGridClassic()
        Me.C1SizerLight1 = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pnlBottom.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.TabPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage.SuspendLayout()
        Me.pag0.SuspendLayout()
        CType(Me.fg0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pag1.SuspendLayout()
        CType(Me.fgList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pag2.SuspendLayout()
        CType(Me.fgEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SizerLight1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.pnlBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBottom.Controls.Add(Me.lblMsg)
        Me.pnlBottom.Controls.Add(Me.lblMode)
        Me.pnlBottom.Controls.Add(Me.cmdExit)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 529)
        Me.pnlBottom.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(792, 41)
        Me.pnlBottom.TabIndex = 1
        '
        'lblMsg
        '
        Me.lblMsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg.Font = New System.Drawing.Font("新細明體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMsg.Location = New System.Drawing.Point(200, 3)
        Me.lblMsg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(400, 35)
        Me.lblMsg.TabIndex = 12
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMode
        '
        Me.lblMode.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMode.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMode.Location = New System.Drawing.Point(9, 9)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(146, 26)
        Me.lblMode.TabIndex = 11
        Me.lblMode.Text = "lblMode"
        Me.lblMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(680, 1)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(108, 35)
        Me.cmdExit.TabIndex = 10
        Me.cmdExit.Text = "結束"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.pnlTop.Controls.Add(Me.lblDate)
        Me.pnlTop.Controls.Add(Me.lblProgID)
        Me.pnlTop.Controls.Add(Me.lblTitle)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(792, 40)
        Me.pnlTop.TabIndex = 2
        '
        'lblDate
        '
        Me.lblDate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDate.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(643, 6)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(146, 26)
        Me.lblDate.TabIndex = 2
        Me.lblDate.Text = "2014-09-11"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgID
        '
        Me.lblProgID.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblProgID.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgID.Location = New System.Drawing.Point(12, 9)
        Me.lblProgID.Name = "lblProgID"
        Me.lblProgID.Size = New System.Drawing.Size(110, 26)
        Me.lblProgID.TabIndex = 1
        Me.lblProgID.Text = "AP208"
        Me.lblProgID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTitle
        '
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Font = New System.Drawing.Font("新細明體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(250, 3)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(300, 35)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "交班作業"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlMain.Controls.Add(Me.TabPage)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 40)
        Me.pnlMain.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(792, 530)
        Me.pnlMain.TabIndex = 3
        '
        'TabPage
        '
        Me.TabPage.Controls.Add(Me.pag0)
        Me.TabPage.Controls.Add(Me.pag1)
        Me.TabPage.Controls.Add(Me.pag2)
        Me.TabPage.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage.ItemSize = New System.Drawing.Size(120, 36)
        Me.TabPage.Location = New System.Drawing.Point(2, 2)
        Me.TabPage.Name = "TabPage"
        Me.TabPage.Size = New System.Drawing.Size(787, 491)
        Me.TabPage.TabIndex = 3
        Me.TabPage.TabsSpacing = 1
        Me.TabPage.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2003
        Me.TabPage.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue
        '
        'pag0
        '
        Me.pag0.CaptionText = "TabPage1"
        Me.pag0.Controls.Add(Me.cmdCancelShift)
        Me.pag0.Controls.Add(Me.txtCasher)
        Me.pag0.Controls.Add(Me.cmdCasher)
        Me.pag0.Controls.Add(Me.chkTM88form)
        Me.pag0.Controls.Add(Me.cmdExec)
        Me.pag0.Controls.Add(Me.lblPOSID)
        Me.pag0.Controls.Add(Me.lblNote)
        Me.pag0.Controls.Add(Me.elaSelectShiftID)
        Me.pag0.Controls.Add(Me.txtNewShiftID)
        Me.pag0.Controls.Add(Me.Label1)
        Me.pag0.Controls.Add(Me.txtNewShiftName)
        Me.pag0.Controls.Add(Me.Label5)
        Me.pag0.Controls.Add(Me.txtOpDate)
        Me.pag0.Controls.Add(Me.fg0)
        Me.pag0.Location = New System.Drawing.Point(1, 39)
        Me.pag0.Name = "pag0"
        Me.pag0.Size = New System.Drawing.Size(785, 451)
        Me.pag0.TabIndex = 0
        Me.pag0.Text = "交班作業"
        '
        'cmdCancelShift
        '
        Me.cmdCancelShift.Font = New System.Drawing.Font("Tahoma", 13.25!)
        Me.cmdCancelShift.Location = New System.Drawing.Point(435, 303)
        Me.cmdCancelShift.Name = "cmdCancelShift"
        Me.cmdCancelShift.Size = New System.Drawing.Size(112, 60)
        Me.cmdCancelShift.TabIndex = 65
        Me.cmdCancelShift.Text = "取消交班"
        Me.cmdCancelShift.UseVisualStyleBackColor = True
        Me.cmdCancelShift.Visible = False
        '
        'txtCasher
        '
        Me.txtCasher.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCasher.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.txtCasher.Location = New System.Drawing.Point(574, 336)
        Me.txtCasher.Name = "txtCasher"
        Me.txtCasher.Size = New System.Drawing.Size(116, 27)
        Me.txtCasher.TabIndex = 64
        Me.txtCasher.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdCasher
        '
        Me.cmdCasher.Font = New System.Drawing.Font("Tahoma", 13.25!)
        Me.cmdCasher.Location = New System.Drawing.Point(574, 296)
        Me.cmdCasher.Name = "cmdCasher"
        Me.cmdCasher.Size = New System.Drawing.Size(116, 34)
        Me.cmdCasher.TabIndex = 63
        Me.cmdCasher.Text = "設定收銀員"
        Me.cmdCasher.UseVisualStyleBackColor = True
        '
        'chkTM88form
        '
        Me.chkTM88form.BackColor = System.Drawing.SystemColors.Control
        Me.chkTM88form.Font = New System.Drawing.Font("Tahoma", 12.25!)
        Me.chkTM88form.Location = New System.Drawing.Point(574, 186)
        Me.chkTM88form.Name = "chkTM88form"
        Me.chkTM88form.Size = New System.Drawing.Size(154, 46)
        Me.chkTM88form.TabIndex = 62
        Me.chkTM88form.Text = "8cm格式列印"
        Me.chkTM88form.UseVisualStyleBackColor = False
        '
        'cmdExec
        '
        Me.cmdExec.Font = New System.Drawing.Font("Tahoma", 13.25!)
        Me.cmdExec.Location = New System.Drawing.Point(574, 102)
        Me.cmdExec.Name = "cmdExec"
        Me.cmdExec.Size = New System.Drawing.Size(101, 69)
        Me.cmdExec.TabIndex = 61
        Me.cmdExec.Text = "確定"
        Me.cmdExec.UseVisualStyleBackColor = True
        '
        'lblPOSID
        '
        Me.lblPOSID.BackColor = System.Drawing.SystemColors.Control
        Me.lblPOSID.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPOSID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPOSID.Location = New System.Drawing.Point(498, 36)
        Me.lblPOSID.Name = "lblPOSID"
        Me.lblPOSID.Size = New System.Drawing.Size(213, 38)
        Me.lblPOSID.TabIndex = 60
        Me.lblPOSID.Text = "工作站代號:"
        '
        'lblNote
        '
        Me.lblNote.AutoSize = True
        Me.lblNote.BackColor = System.Drawing.SystemColors.Control
        Me.lblNote.ForeColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.lblNote.Location = New System.Drawing.Point(68, 378)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(68, 23)
        Me.lblNote.TabIndex = 59
        Me.lblNote.Text = "lblNote"
        Me.lblNote.Visible = False
        '
        'elaSelectShiftID
        '
        Me.elaSelectShiftID.Font = New System.Drawing.Font("新細明體", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.elaSelectShiftID.Location = New System.Drawing.Point(340, 66)
        Me.elaSelectShiftID.Name = "elaSelectShiftID"
        Me.elaSelectShiftID.Size = New System.Drawing.Size(57, 30)
        Me.elaSelectShiftID.TabIndex = 58
        Me.elaSelectShiftID.Text = "..."
        Me.elaSelectShiftID.UseVisualStyleBackColor = True
        Me.elaSelectShiftID.Visible = False
        '
        'txtNewShiftID
        '
        Me.txtNewShiftID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNewShiftID.Font = New System.Drawing.Font("新細明體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtNewShiftID.Location = New System.Drawing.Point(173, 66)
        Me.txtNewShiftID.Name = "txtNewShiftID"
        Me.txtNewShiftID.ReadOnly = True
        Me.txtNewShiftID.Size = New System.Drawing.Size(41, 30)
        Me.txtNewShiftID.TabIndex = 57
        Me.txtNewShiftID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("新細明體", 14.0!)
        Me.Label1.Location = New System.Drawing.Point(68, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 19)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "交班班別:"
        '
        'txtNewShiftName
        '
        Me.txtNewShiftName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNewShiftName.Font = New System.Drawing.Font("新細明體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtNewShiftName.Location = New System.Drawing.Point(220, 66)
        Me.txtNewShiftName.Name = "txtNewShiftName"
        Me.txtNewShiftName.ReadOnly = True
        Me.txtNewShiftName.Size = New System.Drawing.Size(114, 30)
        Me.txtNewShiftName.TabIndex = 55
        Me.txtNewShiftName.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("新細明體", 14.0!)
        Me.Label5.Location = New System.Drawing.Point(68, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 19)
        Me.Label5.TabIndex = 54
        Me.Label5.Text = "營業日期:"
        '
        'txtOpDate
        '
        Me.txtOpDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtOpDate.Font = New System.Drawing.Font("新細明體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtOpDate.Location = New System.Drawing.Point(172, 30)
        Me.txtOpDate.Name = "txtOpDate"
        Me.txtOpDate.Size = New System.Drawing.Size(162, 30)
        Me.txtOpDate.TabIndex = 53
        Me.txtOpDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fg0
        '
        Me.fg0.ColumnInfo = "10,0,0,0,0,145,Columns:"
        Me.fg0.ExtendLastCol = True
        Me.fg0.FixedCols = 0
        Me.fg0.GridColorFixed = System.Drawing.SystemColors.ControlDark
        Me.fg0.Location = New System.Drawing.Point(38, 139)
        Me.fg0.Name = "fg0"
        Me.fg0.NodeClosedPicture = Nothing
        Me.fg0.NodeOpenPicture = Nothing
        Me.fg0.OutlineCol = -1
        Me.fg0.RowHeightMin = 30
        Me.fg0.SelectionMode = C1.Win.C1FlexGrid.Classic.SelModeSettings.ByRow
        Me.fg0.Size = New System.Drawing.Size(379, 224)
        Me.fg0.StyleInfo = resources.GetString("fg0.StyleInfo")
        Me.fg0.TabIndex = 21
        Me.fg0.TreeColor = System.Drawing.Color.DarkGray
        Me.fg0.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'pag1
        '
        Me.pag1.Controls.Add(Me.fgList)
        Me.pag1.Location = New System.Drawing.Point(1, 39)
        Me.pag1.Name = "pag1"
        Me.pag1.Size = New System.Drawing.Size(785, 451)
        Me.pag1.TabIndex = 1
        Me.pag1.Text = "瀏覽視窗"
        '
        'fgList
        '
        Me.fgList.ColumnInfo = "10,0,0,0,0,145,Columns:"
        Me.fgList.ExtendLastCol = True
        Me.fgList.FixedCols = 0
        Me.fgList.GridColorFixed = System.Drawing.SystemColors.ControlDark
        Me.fgList.Location = New System.Drawing.Point(3, 3)
        Me.fgList.Name = "fgList"
        Me.fgList.NodeClosedPicture = Nothing
        Me.fgList.NodeOpenPicture = Nothing
        Me.fgList.OutlineCol = -1
        Me.fgList.RowHeightMin = 30
        Me.fgList.SelectionMode = C1.Win.C1FlexGrid.Classic.SelModeSettings.ByRow
        Me.fgList.Size = New System.Drawing.Size(710, 434)
        Me.fgList.StyleInfo = resources.GetString("fgList.StyleInfo")
        Me.fgList.TabIndex = 22
        Me.fgList.TreeColor = System.Drawing.Color.DarkGray
        Me.fgList.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'pag2
        '
        Me.pag2.Controls.Add(Me.txtCount9)
        Me.pag2.Controls.Add(Me.cmdCount9)
        Me.pag2.Controls.Add(Me.txtAmt8)
        Me.pag2.Controls.Add(Me.txtCount8)
        Me.pag2.Controls.Add(Me.cmdCount8)
        Me.pag2.Controls.Add(Me.txtAmt7)
        Me.pag2.Controls.Add(Me.txtCount7)
        Me.pag2.Controls.Add(Me.cmdCount7)
        Me.pag2.Controls.Add(Me.txtAmt6)
        Me.pag2.Controls.Add(Me.txtCount6)
        Me.pag2.Controls.Add(Me.cmdCount6)
        Me.pag2.Controls.Add(Me.txtAmt5)
        Me.pag2.Controls.Add(Me.txtCount5)
        Me.pag2.Controls.Add(Me.cmdCount5)
        Me.pag2.Controls.Add(Me.txtAmt4)
        Me.pag2.Controls.Add(Me.txtCount4)
        Me.pag2.Controls.Add(Me.cmdCount4)
        Me.pag2.Controls.Add(Me.txtAmt3)
        Me.pag2.Controls.Add(Me.txtCount3)
        Me.pag2.Controls.Add(Me.cmdCount3)
        Me.pag2.Controls.Add(Me.txtAmt2)
        Me.pag2.Controls.Add(Me.txtCount2)
        Me.pag2.Controls.Add(Me.cmdCount2)
        Me.pag2.Controls.Add(Me.txtAmt1)
        Me.pag2.Controls.Add(Me.txtCount1)
        Me.pag2.Controls.Add(Me.cmdCount1)
        Me.pag2.Controls.Add(Me.Label4)
        Me.pag2.Controls.Add(Me.Label3)
        Me.pag2.Controls.Add(Me.txtAmt)
        Me.pag2.Controls.Add(Me.txtCount)
        Me.pag2.Controls.Add(Me.cmdCount)
        Me.pag2.Controls.Add(Me.Label2)
        Me.pag2.Controls.Add(Me.txtCashTotal)
        Me.pag2.Controls.Add(Me.cmdCashList)
        Me.pag2.Controls.Add(Me.fgEdit)
        Me.pag2.Location = New System.Drawing.Point(1, 39)
        Me.pag2.Name = "pag2"
        Me.pag2.Size = New System.Drawing.Size(785, 451)
        Me.pag2.TabIndex = 2
        Me.pag2.Text = "點鈔作業"
        '
        'txtCount9
        '
        Me.txtCount9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCount9.Location = New System.Drawing.Point(203, 381)
        Me.txtCount9.Name = "txtCount9"
        Me.txtCount9.ReadOnly = True
        Me.txtCount9.Size = New System.Drawing.Size(51, 30)
        Me.txtCount9.TabIndex = 87
        '
        'cmdCount9
        '
        Me.cmdCount9.Location = New System.Drawing.Point(90, 376)
        Me.cmdCount9.Name = "cmdCount9"
        Me.cmdCount9.Size = New System.Drawing.Size(112, 36)
        Me.cmdCount9.TabIndex = 86
        Me.cmdCount9.Text = "1元"
        Me.cmdCount9.UseVisualStyleBackColor = True
        '
        'txtAmt8
        '
        Me.txtAmt8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAmt8.Location = New System.Drawing.Point(259, 345)
        Me.txtAmt8.Name = "txtAmt8"
        Me.txtAmt8.ReadOnly = True
        Me.txtAmt8.Size = New System.Drawing.Size(85, 30)
        Me.txtAmt8.TabIndex = 85
        '
        'txtCount8
        '
        Me.txtCount8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCount8.Location = New System.Drawing.Point(203, 345)
        Me.txtCount8.Name = "txtCount8"
        Me.txtCount8.ReadOnly = True
        Me.txtCount8.Size = New System.Drawing.Size(51, 30)
        Me.txtCount8.TabIndex = 84
        '
        'cmdCount8
        '
        Me.cmdCount8.Location = New System.Drawing.Point(90, 340)
        Me.cmdCount8.Name = "cmdCount8"
        Me.cmdCount8.Size = New System.Drawing.Size(112, 36)
        Me.cmdCount8.TabIndex = 83
        Me.cmdCount8.Text = "5元"
        Me.cmdCount8.UseVisualStyleBackColor = True
        '
        'txtAmt7
        '
        Me.txtAmt7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAmt7.Location = New System.Drawing.Point(259, 309)
        Me.txtAmt7.Name = "txtAmt7"
        Me.txtAmt7.ReadOnly = True
        Me.txtAmt7.Size = New System.Drawing.Size(85, 30)
        Me.txtAmt7.TabIndex = 82
        '
        'txtCount7
        '
        Me.txtCount7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCount7.Location = New System.Drawing.Point(203, 309)
        Me.txtCount7.Name = "txtCount7"
        Me.txtCount7.ReadOnly = True
        Me.txtCount7.Size = New System.Drawing.Size(51, 30)
        Me.txtCount7.TabIndex = 81
        '
        'cmdCount7
        '
        Me.cmdCount7.Location = New System.Drawing.Point(90, 304)
        Me.cmdCount7.Name = "cmdCount7"
        Me.cmdCount7.Size = New System.Drawing.Size(112, 36)
        Me.cmdCount7.TabIndex = 80
        Me.cmdCount7.Text = "10元"
        Me.cmdCount7.UseVisualStyleBackColor = True
        '
        'txtAmt6
        '
        Me.txtAmt6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAmt6.Location = New System.Drawing.Point(259, 273)
        Me.txtAmt6.Name = "txtAmt6"
        Me.txtAmt6.ReadOnly = True
        Me.txtAmt6.Size = New System.Drawing.Size(85, 30)
        Me.txtAmt6.TabIndex = 79
        '
        'txtCount6
        '
        Me.txtCount6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCount6.Location = New System.Drawing.Point(203, 273)
        Me.txtCount6.Name = "txtCount6"
        Me.txtCount6.ReadOnly = True
        Me.txtCount6.Size = New System.Drawing.Size(51, 30)
        Me.txtCount6.TabIndex = 78
        '
        'cmdCount6
        '
        Me.cmdCount6.Location = New System.Drawing.Point(90, 268)
        Me.cmdCount6.Name = "cmdCount6"
        Me.cmdCount6.Size = New System.Drawing.Size(112, 36)
        Me.cmdCount6.TabIndex = 77
        Me.cmdCount6.Text = "20元"
        Me.cmdCount6.UseVisualStyleBackColor = True
        '
        'txtAmt5
        '
        Me.txtAmt5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAmt5.Location = New System.Drawing.Point(259, 237)
        Me.txtAmt5.Name = "txtAmt5"
        Me.txtAmt5.ReadOnly = True
        Me.txtAmt5.Size = New System.Drawing.Size(85, 30)
        Me.txtAmt5.TabIndex = 76
        '
        'txtCount5
        '
        Me.txtCount5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCount5.Location = New System.Drawing.Point(203, 237)
        Me.txtCount5.Name = "txtCount5"
        Me.txtCount5.ReadOnly = True
        Me.txtCount5.Size = New System.Drawing.Size(51, 30)
        Me.txtCount5.TabIndex = 75
        '
        'cmdCount5
        '
        Me.cmdCount5.Location = New System.Drawing.Point(90, 232)
        Me.cmdCount5.Name = "cmdCount5"
        Me.cmdCount5.Size = New System.Drawing.Size(112, 36)
        Me.cmdCount5.TabIndex = 74
        Me.cmdCount5.Text = "50元"
        Me.cmdCount5.UseVisualStyleBackColor = True
        '
        'txtAmt4
        '
        Me.txtAmt4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAmt4.Location = New System.Drawing.Point(259, 201)
        Me.txtAmt4.Name = "txtAmt4"
        Me.txtAmt4.ReadOnly = True
        Me.txtAmt4.Size = New System.Drawing.Size(85, 30)
        Me.txtAmt4.TabIndex = 73
        '
        'txtCount4
        '
        Me.txtCount4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCount4.Location = New System.Drawing.Point(203, 201)
        Me.txtCount4.Name = "txtCount4"
        Me.txtCount4.ReadOnly = True
        Me.txtCount4.Size = New System.Drawing.Size(51, 30)
        Me.txtCount4.TabIndex = 72
        '
        'cmdCount4
        '
        Me.cmdCount4.Location = New System.Drawing.Point(90, 196)
        Me.cmdCount4.Name = "cmdCount4"
        Me.cmdCount4.Size = New System.Drawing.Size(112, 36)
        Me.cmdCount4.TabIndex = 71
        Me.cmdCount4.Text = "100元"
        Me.cmdCount4.UseVisualStyleBackColor = True
        '
        'txtAmt3
        '
        Me.txtAmt3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAmt3.Location = New System.Drawing.Point(259, 165)
        Me.txtAmt3.Name = "txtAmt3"
        Me.txtAmt3.ReadOnly = True
        Me.txtAmt3.Size = New System.Drawing.Size(85, 30)
        Me.txtAmt3.TabIndex = 70
        '
        'txtCount3
        '
        Me.txtCount3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCount3.Location = New System.Drawing.Point(203, 165)
        Me.txtCount3.Name = "txtCount3"
        Me.txtCount3.ReadOnly = True
        Me.txtCount3.Size = New System.Drawing.Size(51, 30)
        Me.txtCount3.TabIndex = 69
        '
        'cmdCount3
        '
        Me.cmdCount3.Location = New System.Drawing.Point(90, 160)
        Me.cmdCount3.Name = "cmdCount3"
        Me.cmdCount3.Size = New System.Drawing.Size(112, 36)
        Me.cmdCount3.TabIndex = 68
        Me.cmdCount3.Text = "200元"
        Me.cmdCount3.UseVisualStyleBackColor = True
        '
        'txtAmt2
        '
        Me.txtAmt2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAmt2.Location = New System.Drawing.Point(259, 129)
        Me.txtAmt2.Name = "txtAmt2"
        Me.txtAmt2.ReadOnly = True
        Me.txtAmt2.Size = New System.Drawing.Size(85, 30)
        Me.txtAmt2.TabIndex = 67
        '
        'txtCount2
        '
        Me.txtCount2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCount2.Location = New System.Drawing.Point(203, 129)
        Me.txtCount2.Name = "txtCount2"
        Me.txtCount2.ReadOnly = True
        Me.txtCount2.Size = New System.Drawing.Size(51, 30)
        Me.txtCount2.TabIndex = 66
        '
        'cmdCount2
        '
        Me.cmdCount2.Location = New System.Drawing.Point(90, 124)
        Me.cmdCount2.Name = "cmdCount2"
        Me.cmdCount2.Size = New System.Drawing.Size(112, 36)
        Me.cmdCount2.TabIndex = 65
        Me.cmdCount2.Text = "500元"
        Me.cmdCount2.UseVisualStyleBackColor = True
        '
        'txtAmt1
        '
        Me.txtAmt1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAmt1.Location = New System.Drawing.Point(259, 93)
        Me.txtAmt1.Name = "txtAmt1"
        Me.txtAmt1.ReadOnly = True
        Me.txtAmt1.Size = New System.Drawing.Size(85, 30)
        Me.txtAmt1.TabIndex = 64
        '
        'txtCount1
        '
        Me.txtCount1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCount1.Location = New System.Drawing.Point(203, 93)
        Me.txtCount1.Name = "txtCount1"
        Me.txtCount1.ReadOnly = True
        Me.txtCount1.Size = New System.Drawing.Size(51, 30)
        Me.txtCount1.TabIndex = 63
        '
        'cmdCount1
        '
        Me.cmdCount1.Location = New System.Drawing.Point(90, 88)
        Me.cmdCount1.Name = "cmdCount1"
        Me.cmdCount1.Size = New System.Drawing.Size(112, 36)
        Me.cmdCount1.TabIndex = 62
        Me.cmdCount1.Text = "1000元"
        Me.cmdCount1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(259, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 23)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "金額小計"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(205, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 23)
        Me.Label3.TabIndex = 60
        Me.Label3.Text = "數量"
        '
        'txtAmt
        '
        Me.txtAmt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAmt.Location = New System.Drawing.Point(259, 57)
        Me.txtAmt.Name = "txtAmt"
        Me.txtAmt.ReadOnly = True
        Me.txtAmt.Size = New System.Drawing.Size(85, 30)
        Me.txtAmt.TabIndex = 59
        '
        'txtCount
        '
        Me.txtCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCount.Location = New System.Drawing.Point(203, 57)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.ReadOnly = True
        Me.txtCount.Size = New System.Drawing.Size(51, 30)
        Me.txtCount.TabIndex = 58
        '
        'cmdCount
        '
        Me.cmdCount.Location = New System.Drawing.Point(90, 52)
        Me.cmdCount.Name = "cmdCount"
        Me.cmdCount.Size = New System.Drawing.Size(112, 36)
        Me.cmdCount.TabIndex = 57
        Me.cmdCount.Text = "2000元"
        Me.cmdCount.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("新細明體", 14.0!)
        Me.Label2.Location = New System.Drawing.Point(472, 380)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 19)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "總金額:"
        '
        'txtCashTotal
        '
        Me.txtCashTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtCashTotal.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCashTotal.Location = New System.Drawing.Point(553, 367)
        Me.txtCashTotal.Name = "txtCashTotal"
        Me.txtCashTotal.ReadOnly = True
        Me.txtCashTotal.Size = New System.Drawing.Size(140, 32)
        Me.txtCashTotal.TabIndex = 55
        Me.txtCashTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdCashList
        '
        Me.cmdCashList.Location = New System.Drawing.Point(544, 61)
        Me.cmdCashList.Name = "cmdCashList"
        Me.cmdCashList.Size = New System.Drawing.Size(124, 43)
        Me.cmdCashList.TabIndex = 23
        Me.cmdCashList.Text = "列印點鈔表"
        Me.cmdCashList.UseVisualStyleBackColor = True
        '
        'fgEdit
        '
        Me.fgEdit.ColumnInfo = "10,0,0,0,0,145,Columns:"
        Me.fgEdit.ExtendLastCol = True
        Me.fgEdit.FixedCols = 0
        Me.fgEdit.GridColorFixed = System.Drawing.SystemColors.ControlDark
        Me.fgEdit.Location = New System.Drawing.Point(465, 120)
        Me.fgEdit.Name = "fgEdit"
        Me.fgEdit.NodeClosedPicture = Nothing
        Me.fgEdit.NodeOpenPicture = Nothing
        Me.fgEdit.OutlineCol = -1
        Me.fgEdit.RowHeightMin = 30
        Me.fgEdit.SelectionMode = C1.Win.C1FlexGrid.Classic.SelModeSettings.ByRow
        Me.fgEdit.Size = New System.Drawing.Size(258, 222)
        Me.fgEdit.StyleInfo = resources.GetString("fgEdit.StyleInfo")
        Me.fgEdit.TabIndex = 22
        Me.fgEdit.TreeColor = System.Drawing.Color.DarkGray
        Me.fgEdit.Visible = False
        Me.fgEdit.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'C1SizerLight1
        '
        Me.C1SizerLight1.Enabled = False
        Me.C1SizerLight1.ResizeFonts = False
        Me.C1SizerLight1.SetAutoResize(Me, False)
        '
        'Timer1
        '
        '
        'fmAP208
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(792, 570)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlTop)
        Me.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimizeBox = False
        Me.Name = "fmAP208"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "fmMain"
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        CType(Me.TabPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage.ResumeLayout(False)
        Me.pag0.ResumeLayout(False)
        Me.pag0.PerformLayout()
        CType(Me.fg0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pag1.ResumeLayout(False)
        CType(Me.fgList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pag2.ResumeLayout(False)
        Me.pag2.PerformLayout()
        CType(Me.fgEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SizerLight1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents C1SizerLight1 As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblProgID As System.Windows.Forms.Label
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TabPage As C1.Win.C1Command.C1DockingTab
    Friend WithEvents pag0 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents fg0 As C1.Win.C1FlexGrid.Classic.C1FlexGridClassic
    Friend WithEvents pag1 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents txtNewShiftID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNewShiftName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtOpDate As System.Windows.Forms.TextBox
    Friend WithEvents cmdCancelShift As System.Windows.Forms.Button
    Friend WithEvents txtCasher As System.Windows.Forms.TextBox
    Friend WithEvents cmdCasher As System.Windows.Forms.Button
    Friend WithEvents chkTM88form As System.Windows.Forms.CheckBox
    Friend WithEvents cmdExec As System.Windows.Forms.Button
    Friend WithEvents lblPOSID As System.Windows.Forms.Label
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents elaSelectShiftID As System.Windows.Forms.Button
    Friend WithEvents pag2 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents fgList As C1.Win.C1FlexGrid.Classic.C1FlexGridClassic
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCashTotal As System.Windows.Forms.TextBox
    Friend WithEvents cmdCashList As System.Windows.Forms.Button
    Friend WithEvents fgEdit As C1.Win.C1FlexGrid.Classic.C1FlexGridClassic
    Friend WithEvents txtCount9 As System.Windows.Forms.TextBox
    Friend WithEvents cmdCount9 As System.Windows.Forms.Button
    Friend WithEvents txtAmt8 As System.Windows.Forms.TextBox
    Friend WithEvents txtCount8 As System.Windows.Forms.TextBox
    Friend WithEvents cmdCount8 As System.Windows.Forms.Button
    Friend WithEvents txtAmt7 As System.Windows.Forms.TextBox
    Friend WithEvents txtCount7 As System.Windows.Forms.TextBox
    Friend WithEvents cmdCount7 As System.Windows.Forms.Button
    Friend WithEvents txtAmt6 As System.Windows.Forms.TextBox
    Friend WithEvents txtCount6 As System.Windows.Forms.TextBox
    Friend WithEvents cmdCount6 As System.Windows.Forms.Button
    Friend WithEvents txtAmt5 As System.Windows.Forms.TextBox
    Friend WithEvents txtCount5 As System.Windows.Forms.TextBox
    Friend WithEvents cmdCount5 As System.Windows.Forms.Button
    Friend WithEvents txtAmt4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCount4 As System.Windows.Forms.TextBox
    Friend WithEvents cmdCount4 As System.Windows.Forms.Button
    Friend WithEvents txtAmt3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCount3 As System.Windows.Forms.TextBox
    Friend WithEvents cmdCount3 As System.Windows.Forms.Button
    Friend WithEvents txtAmt2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCount2 As System.Windows.Forms.TextBox
    Friend WithEvents cmdCount2 As System.Windows.Forms.Button
    Friend WithEvents txtAmt1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCount1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdCount1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAmt As System.Windows.Forms.TextBox
    Friend WithEvents txtCount As System.Windows.Forms.TextBox
    Friend WithEvents cmdCount As System.Windows.Forms.Button
End Class
