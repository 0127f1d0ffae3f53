<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmAP611
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        initForm()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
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
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmAP611))
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.lblMsg = New System.Windows.Forms.Label
        Me.lblMode = New System.Windows.Forms.Label
        Me.cmdExit = New System.Windows.Forms.Button
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.lblDate = New System.Windows.Forms.Label
        Me.lblProgID = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.tabMain = New C1.Win.C1Command.C1DockingTab
        Me.pag1 = New C1.Win.C1Command.C1DockingTabPage
        Me.cmdTypeOrder = New System.Windows.Forms.Button
        Me.txtOrderTypeDscp = New System.Windows.Forms.TextBox
        Me.txtShipTermDscp2 = New System.Windows.Forms.TextBox
        Me.txtShipTerm2 = New System.Windows.Forms.TextBox
        Me.lbl107 = New System.Windows.Forms.Label
        Me.txtShipTimeE4 = New System.Windows.Forms.TextBox
        Me.imgNextB = New System.Windows.Forms.Button
        Me.imgPrevB = New System.Windows.Forms.Button
        Me.txtKPType = New System.Windows.Forms.TextBox
        Me.lbl106 = New System.Windows.Forms.Label
        Me.txtOrderType = New System.Windows.Forms.TextBox
        Me.lbl105 = New System.Windows.Forms.Label
        Me.lbl104 = New System.Windows.Forms.Label
        Me.txtShipTimeB4 = New System.Windows.Forms.TextBox
        Me.lbl103 = New System.Windows.Forms.Label
        Me.lbl102 = New System.Windows.Forms.Label
        Me.txtShipDateE = New System.Windows.Forms.TextBox
        Me.txtShipDateB = New System.Windows.Forms.TextBox
        Me.lbl101 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.fgMenuType = New C1.Win.C1FlexGrid.Classic.C1FlexGridClassic
        Me.pag2 = New C1.Win.C1Command.C1DockingTabPage
        Me.fgTmp = New C1.Win.C1FlexGrid.Classic.C1FlexGridClassic
        Me.C1SizerLight1 = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pnlBottom.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.tabMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMain.SuspendLayout()
        Me.pag1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.fgMenuType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pag2.SuspendLayout()
        CType(Me.fgTmp, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblProgID.Text = "AP611"
        Me.lblProgID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTitle
        '
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Font = New System.Drawing.Font("新細明體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(250, 2)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(300, 35)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "訂單彙總表(依交期)"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlMain.Controls.Add(Me.tabMain)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 40)
        Me.pnlMain.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(792, 530)
        Me.pnlMain.TabIndex = 3
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.pag1)
        Me.tabMain.Controls.Add(Me.pag2)
        Me.tabMain.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabMain.Location = New System.Drawing.Point(2, 2)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.Size = New System.Drawing.Size(787, 491)
        Me.tabMain.TabIndex = 3
        Me.tabMain.TabsSpacing = 1
        Me.tabMain.TabStyle = CType(4, C1.Win.C1Command.TabStyleEnum)
        Me.tabMain.VisualStyleBase = CType(11, C1.Win.C1Command.VisualStyle)
        '
        'pag1
        '
        Me.pag1.CaptionText = "TabPage1"
        Me.pag1.Controls.Add(Me.cmdTypeOrder)
        Me.pag1.Controls.Add(Me.txtOrderTypeDscp)
        Me.pag1.Controls.Add(Me.txtShipTermDscp2)
        Me.pag1.Controls.Add(Me.txtShipTerm2)
        Me.pag1.Controls.Add(Me.lbl107)
        Me.pag1.Controls.Add(Me.txtShipTimeE4)
        Me.pag1.Controls.Add(Me.imgNextB)
        Me.pag1.Controls.Add(Me.imgPrevB)
        Me.pag1.Controls.Add(Me.txtKPType)
        Me.pag1.Controls.Add(Me.lbl106)
        Me.pag1.Controls.Add(Me.txtOrderType)
        Me.pag1.Controls.Add(Me.lbl105)
        Me.pag1.Controls.Add(Me.lbl104)
        Me.pag1.Controls.Add(Me.txtShipTimeB4)
        Me.pag1.Controls.Add(Me.lbl103)
        Me.pag1.Controls.Add(Me.lbl102)
        Me.pag1.Controls.Add(Me.txtShipDateE)
        Me.pag1.Controls.Add(Me.txtShipDateB)
        Me.pag1.Controls.Add(Me.lbl101)
        Me.pag1.Controls.Add(Me.Frame1)
        Me.pag1.Location = New System.Drawing.Point(1, 35)
        Me.pag1.Name = "pag1"
        Me.pag1.Size = New System.Drawing.Size(785, 455)
        Me.pag1.TabIndex = 0
        Me.pag1.Text = "訂單銷售排行"
        '
        'cmdTypeOrder
        '
        Me.cmdTypeOrder.BackColor = System.Drawing.Color.Silver
        Me.cmdTypeOrder.Location = New System.Drawing.Point(238, 342)
        Me.cmdTypeOrder.Name = "cmdTypeOrder"
        Me.cmdTypeOrder.Size = New System.Drawing.Size(168, 61)
        Me.cmdTypeOrder.TabIndex = 72
        Me.cmdTypeOrder.Text = "訂單分類統計表"
        Me.cmdTypeOrder.UseVisualStyleBackColor = False
        '
        'txtOrderTypeDscp
        '
        Me.txtOrderTypeDscp.BackColor = System.Drawing.Color.White
        Me.txtOrderTypeDscp.Font = New System.Drawing.Font("Tahoma", 12.5!)
        Me.txtOrderTypeDscp.Location = New System.Drawing.Point(203, 202)
        Me.txtOrderTypeDscp.Name = "txtOrderTypeDscp"
        Me.txtOrderTypeDscp.Size = New System.Drawing.Size(142, 28)
        Me.txtOrderTypeDscp.TabIndex = 68
        '
        'txtShipTermDscp2
        '
        Me.txtShipTermDscp2.BackColor = System.Drawing.Color.White
        Me.txtShipTermDscp2.Font = New System.Drawing.Font("Tahoma", 12.5!)
        Me.txtShipTermDscp2.Location = New System.Drawing.Point(203, 158)
        Me.txtShipTermDscp2.Name = "txtShipTermDscp2"
        Me.txtShipTermDscp2.Size = New System.Drawing.Size(100, 28)
        Me.txtShipTermDscp2.TabIndex = 67
        '
        'txtShipTerm2
        '
        Me.txtShipTerm2.BackColor = System.Drawing.Color.White
        Me.txtShipTerm2.Font = New System.Drawing.Font("Tahoma", 12.5!)
        Me.txtShipTerm2.Location = New System.Drawing.Point(142, 158)
        Me.txtShipTerm2.Name = "txtShipTerm2"
        Me.txtShipTerm2.Size = New System.Drawing.Size(56, 28)
        Me.txtShipTerm2.TabIndex = 66
        '
        'lbl107
        '
        Me.lbl107.AutoSize = True
        Me.lbl107.BackColor = System.Drawing.SystemColors.Control
        Me.lbl107.Font = New System.Drawing.Font("新細明體", 13.0!)
        Me.lbl107.ForeColor = System.Drawing.Color.Black
        Me.lbl107.Location = New System.Drawing.Point(259, 122)
        Me.lbl107.Name = "lbl107"
        Me.lbl107.Size = New System.Drawing.Size(38, 18)
        Me.lbl107.TabIndex = 65
        Me.lbl107.Text = "-至-"
        '
        'txtShipTimeE4
        '
        Me.txtShipTimeE4.BackColor = System.Drawing.Color.White
        Me.txtShipTimeE4.Font = New System.Drawing.Font("Tahoma", 12.5!)
        Me.txtShipTimeE4.Location = New System.Drawing.Point(302, 115)
        Me.txtShipTimeE4.Name = "txtShipTimeE4"
        Me.txtShipTimeE4.Size = New System.Drawing.Size(112, 28)
        Me.txtShipTimeE4.TabIndex = 64
        '
        'imgNextB
        '
        Me.imgNextB.Image = CType(resources.GetObject("imgNextB.Image"), System.Drawing.Image)
        Me.imgNextB.Location = New System.Drawing.Point(373, 62)
        Me.imgNextB.Name = "imgNextB"
        Me.imgNextB.Size = New System.Drawing.Size(38, 37)
        Me.imgNextB.TabIndex = 62
        Me.imgNextB.UseVisualStyleBackColor = True
        '
        'imgPrevB
        '
        Me.imgPrevB.Image = CType(resources.GetObject("imgPrevB.Image"), System.Drawing.Image)
        Me.imgPrevB.Location = New System.Drawing.Point(140, 61)
        Me.imgPrevB.Name = "imgPrevB"
        Me.imgPrevB.Size = New System.Drawing.Size(38, 37)
        Me.imgPrevB.TabIndex = 61
        Me.imgPrevB.UseVisualStyleBackColor = True
        '
        'txtKPType
        '
        Me.txtKPType.BackColor = System.Drawing.Color.White
        Me.txtKPType.Font = New System.Drawing.Font("Tahoma", 12.5!)
        Me.txtKPType.Location = New System.Drawing.Point(142, 248)
        Me.txtKPType.Name = "txtKPType"
        Me.txtKPType.Size = New System.Drawing.Size(57, 28)
        Me.txtKPType.TabIndex = 59
        '
        'lbl106
        '
        Me.lbl106.AutoSize = True
        Me.lbl106.BackColor = System.Drawing.SystemColors.Control
        Me.lbl106.Font = New System.Drawing.Font("新細明體", 13.0!)
        Me.lbl106.ForeColor = System.Drawing.Color.Black
        Me.lbl106.Location = New System.Drawing.Point(91, 253)
        Me.lbl106.Name = "lbl106"
        Me.lbl106.Size = New System.Drawing.Size(49, 18)
        Me.lbl106.TabIndex = 60
        Me.lbl106.Text = "部門:"
        '
        'txtOrderType
        '
        Me.txtOrderType.BackColor = System.Drawing.Color.White
        Me.txtOrderType.Font = New System.Drawing.Font("Tahoma", 12.5!)
        Me.txtOrderType.Location = New System.Drawing.Point(142, 203)
        Me.txtOrderType.Name = "txtOrderType"
        Me.txtOrderType.Size = New System.Drawing.Size(57, 28)
        Me.txtOrderType.TabIndex = 57
        '
        'lbl105
        '
        Me.lbl105.AutoSize = True
        Me.lbl105.BackColor = System.Drawing.SystemColors.Control
        Me.lbl105.Font = New System.Drawing.Font("新細明體", 13.0!)
        Me.lbl105.ForeColor = System.Drawing.Color.Black
        Me.lbl105.Location = New System.Drawing.Point(55, 208)
        Me.lbl105.Name = "lbl105"
        Me.lbl105.Size = New System.Drawing.Size(85, 18)
        Me.lbl105.TabIndex = 58
        Me.lbl105.Text = "訂單類型:"
        '
        'lbl104
        '
        Me.lbl104.AutoSize = True
        Me.lbl104.BackColor = System.Drawing.SystemColors.Control
        Me.lbl104.Font = New System.Drawing.Font("新細明體", 13.0!)
        Me.lbl104.ForeColor = System.Drawing.Color.Black
        Me.lbl104.Location = New System.Drawing.Point(55, 163)
        Me.lbl104.Name = "lbl104"
        Me.lbl104.Size = New System.Drawing.Size(85, 18)
        Me.lbl104.TabIndex = 56
        Me.lbl104.Text = "交貨方式:"
        '
        'txtShipTimeB4
        '
        Me.txtShipTimeB4.BackColor = System.Drawing.Color.White
        Me.txtShipTimeB4.Font = New System.Drawing.Font("Tahoma", 12.5!)
        Me.txtShipTimeB4.Location = New System.Drawing.Point(142, 115)
        Me.txtShipTimeB4.Name = "txtShipTimeB4"
        Me.txtShipTimeB4.Size = New System.Drawing.Size(111, 28)
        Me.txtShipTimeB4.TabIndex = 54
        '
        'lbl103
        '
        Me.lbl103.AutoSize = True
        Me.lbl103.BackColor = System.Drawing.SystemColors.Control
        Me.lbl103.Font = New System.Drawing.Font("新細明體", 13.0!)
        Me.lbl103.ForeColor = System.Drawing.Color.Black
        Me.lbl103.Location = New System.Drawing.Point(56, 120)
        Me.lbl103.Name = "lbl103"
        Me.lbl103.Size = New System.Drawing.Size(85, 18)
        Me.lbl103.TabIndex = 55
        Me.lbl103.Text = "交貨時間:"
        '
        'lbl102
        '
        Me.lbl102.AutoSize = True
        Me.lbl102.BackColor = System.Drawing.SystemColors.Control
        Me.lbl102.Font = New System.Drawing.Font("新細明體", 13.0!)
        Me.lbl102.ForeColor = System.Drawing.Color.Black
        Me.lbl102.Location = New System.Drawing.Point(256, 38)
        Me.lbl102.Name = "lbl102"
        Me.lbl102.Size = New System.Drawing.Size(38, 18)
        Me.lbl102.TabIndex = 53
        Me.lbl102.Text = "-至-"
        '
        'txtShipDateE
        '
        Me.txtShipDateE.BackColor = System.Drawing.Color.Cyan
        Me.txtShipDateE.Font = New System.Drawing.Font("Tahoma", 12.5!)
        Me.txtShipDateE.Location = New System.Drawing.Point(299, 32)
        Me.txtShipDateE.Name = "txtShipDateE"
        Me.txtShipDateE.Size = New System.Drawing.Size(112, 28)
        Me.txtShipDateE.TabIndex = 52
        '
        'txtShipDateB
        '
        Me.txtShipDateB.BackColor = System.Drawing.Color.Cyan
        Me.txtShipDateB.Font = New System.Drawing.Font("Tahoma", 12.5!)
        Me.txtShipDateB.Location = New System.Drawing.Point(140, 32)
        Me.txtShipDateB.Name = "txtShipDateB"
        Me.txtShipDateB.Size = New System.Drawing.Size(112, 28)
        Me.txtShipDateB.TabIndex = 50
        '
        'lbl101
        '
        Me.lbl101.AutoSize = True
        Me.lbl101.BackColor = System.Drawing.SystemColors.Control
        Me.lbl101.Font = New System.Drawing.Font("新細明體", 13.0!)
        Me.lbl101.ForeColor = System.Drawing.Color.Black
        Me.lbl101.Location = New System.Drawing.Point(54, 37)
        Me.lbl101.Name = "lbl101"
        Me.lbl101.Size = New System.Drawing.Size(85, 18)
        Me.lbl101.TabIndex = 51
        Me.lbl101.Text = "交貨日期:"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.fgMenuType)
        Me.Frame1.Location = New System.Drawing.Point(448, 7)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(333, 440)
        Me.Frame1.TabIndex = 71
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "指定類別"
        '
        'fgMenuType
        '
        Me.fgMenuType.ColumnInfo = "10,0,0,0,0,145,Columns:"
        Me.fgMenuType.ExtendLastCol = True
        Me.fgMenuType.FixedCols = 0
        Me.fgMenuType.GridColorFixed = System.Drawing.SystemColors.ControlDark
        Me.fgMenuType.Location = New System.Drawing.Point(12, 29)
        Me.fgMenuType.Name = "fgMenuType"
        Me.fgMenuType.NodeClosedPicture = Nothing
        Me.fgMenuType.NodeOpenPicture = Nothing
        Me.fgMenuType.OutlineCol = -1
        Me.fgMenuType.RowHeightMin = 30
        Me.fgMenuType.SelectionMode = C1.Win.C1FlexGrid.Classic.SelModeSettings.flexSelectionByRow
        Me.fgMenuType.Size = New System.Drawing.Size(311, 403)
        Me.fgMenuType.StyleInfo = resources.GetString("fgMenuType.StyleInfo")
        Me.fgMenuType.TabIndex = 21
        Me.fgMenuType.TreeColor = System.Drawing.Color.DarkGray
        Me.fgMenuType.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'pag2
        '
        Me.pag2.Controls.Add(Me.fgTmp)
        Me.pag2.Location = New System.Drawing.Point(1, 35)
        Me.pag2.Name = "pag2"
        Me.pag2.Size = New System.Drawing.Size(785, 455)
        Me.pag2.TabIndex = 1
        Me.pag2.Text = "設定"
        '
        'fgTmp
        '
        Me.fgTmp.ColumnInfo = "10,0,0,0,0,145,Columns:"
        Me.fgTmp.ExtendLastCol = True
        Me.fgTmp.FixedCols = 0
        Me.fgTmp.GridColorFixed = System.Drawing.SystemColors.ControlDark
        Me.fgTmp.Location = New System.Drawing.Point(455, 25)
        Me.fgTmp.Name = "fgTmp"
        Me.fgTmp.NodeClosedPicture = Nothing
        Me.fgTmp.NodeOpenPicture = Nothing
        Me.fgTmp.OutlineCol = -1
        Me.fgTmp.RowHeightMin = 30
        Me.fgTmp.SelectionMode = C1.Win.C1FlexGrid.Classic.SelModeSettings.flexSelectionByRow
        Me.fgTmp.Size = New System.Drawing.Size(311, 403)
        Me.fgTmp.StyleInfo = resources.GetString("fgTmp.StyleInfo")
        Me.fgTmp.TabIndex = 22
        Me.fgTmp.TreeColor = System.Drawing.Color.DarkGray
        Me.fgTmp.Visible = False
        Me.fgTmp.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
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
        'fmAP611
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
        Me.Name = "fmAP611"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "fmMain"
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        CType(Me.tabMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMain.ResumeLayout(False)
        Me.pag1.ResumeLayout(False)
        Me.pag1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        CType(Me.fgMenuType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pag2.ResumeLayout(False)
        CType(Me.fgTmp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SizerLight1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents tabMain As C1.Win.C1Command.C1DockingTab
    Friend WithEvents pag1 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents fgMenuType As C1.Win.C1FlexGrid.Classic.C1FlexGridClassic
    Friend WithEvents pag2 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents lbl107 As System.Windows.Forms.Label
    Friend WithEvents txtShipTimeE4 As System.Windows.Forms.TextBox
    Friend WithEvents imgNextB As System.Windows.Forms.Button
    Friend WithEvents imgPrevB As System.Windows.Forms.Button
    Friend WithEvents txtKPType As System.Windows.Forms.TextBox
    Friend WithEvents lbl106 As System.Windows.Forms.Label
    Friend WithEvents txtOrderType As System.Windows.Forms.TextBox
    Friend WithEvents lbl105 As System.Windows.Forms.Label
    Friend WithEvents lbl104 As System.Windows.Forms.Label
    Friend WithEvents txtShipTimeB4 As System.Windows.Forms.TextBox
    Friend WithEvents lbl103 As System.Windows.Forms.Label
    Friend WithEvents lbl102 As System.Windows.Forms.Label
    Friend WithEvents txtShipDateE As System.Windows.Forms.TextBox
    Friend WithEvents txtShipDateB As System.Windows.Forms.TextBox
    Friend WithEvents lbl101 As System.Windows.Forms.Label
    Friend WithEvents txtShipTermDscp2 As System.Windows.Forms.TextBox
    Friend WithEvents txtShipTerm2 As System.Windows.Forms.TextBox
    Friend WithEvents txtOrderTypeDscp As System.Windows.Forms.TextBox
    Friend WithEvents cmdTypeOrder As System.Windows.Forms.Button
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents fgTmp As C1.Win.C1FlexGrid.Classic.C1FlexGridClassic
#End Region
End Class
