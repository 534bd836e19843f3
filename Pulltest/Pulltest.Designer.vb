Partial Class Pulltest
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Pulltest))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btnCloseCOM = New System.Windows.Forms.Button()
        Me.btnOpenCom = New System.Windows.Forms.Button()
        Me.AxStrokeReader1 = New AxStrokeReaderLib.AxStrokeReader()
        Me.txtData = New System.Windows.Forms.RichTextBox()
        Me.cboCOMs = New System.Windows.Forms.ComboBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.lblselcom = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtnotes = New System.Windows.Forms.TextBox()
        Me.txtautoid = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblNav = New System.Windows.Forms.Label()
        Me.btnPrev = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnAddnew = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.cboExistingSeries = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtnumtests = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txttestdate = New System.Windows.Forms.DateTimePicker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtL = New System.Windows.Forms.TextBox()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.txtD1 = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnZeroTime = New System.Windows.Forms.Button()
        Me.lblWhatTest = New System.Windows.Forms.Label()
        Me.txtnumtests2 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.btnStartTest = New System.Windows.Forms.Button()
        Me.btnStopTest = New System.Windows.Forms.Button()
        Me.btnZeroDisp = New System.Windows.Forms.Button()
        Me.btnZeroLoad = New System.Windows.Forms.Button()
        Me.Chart2 = New AxTeeChart.AxTChart()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Chart1 = New AxTeeChart.AxTChart()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.btnTimeReportPic = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.btnExportTimeGraph = New System.Windows.Forms.Button()
        Me.btnViewData2 = New System.Windows.Forms.Button()
        Me.ChartRtime = New AxTeeChart.AxTChart()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnExportJPG = New System.Windows.Forms.Button()
        Me.btnOpenFolder = New System.Windows.Forms.Button()
        Me.btnExportGraph = New System.Windows.Forms.Button()
        Me.BtnViewData = New System.Windows.Forms.Button()
        Me.ChartR = New AxTeeChart.AxTChart()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.btnSavePrefs = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboRange = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtD2sen = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtD1sen = New System.Windows.Forms.TextBox()
        Me.selPot = New System.Windows.Forms.RadioButton()
        Me.selMag = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtArea = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtL2span = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtL2calcoeff = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtL1span = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtL1calcoeff = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboLoadCell = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblsecs = New System.Windows.Forms.Label()
        Me.txtSecsMax = New System.Windows.Forms.TextBox()
        Me.chkCustom = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMaxDisp = New System.Windows.Forms.TextBox()
        Me.txtMaxLoad = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboDisp = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboLoad = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboSaveInt = New System.Windows.Forms.ComboBox()
        Me.label5 = New System.Windows.Forms.Label()
        Me.cboUnits = New System.Windows.Forms.ComboBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.AxStrokeReader1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.ChartRtime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.ChartR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.ItemSize = New System.Drawing.Size(164, 30)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1006, 670)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 56
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnCloseCOM)
        Me.TabPage1.Controls.Add(Me.btnOpenCom)
        Me.TabPage1.Controls.Add(Me.AxStrokeReader1)
        Me.TabPage1.Controls.Add(Me.txtData)
        Me.TabPage1.Controls.Add(Me.cboCOMs)
        Me.TabPage1.Controls.Add(Me.btnRefresh)
        Me.TabPage1.Controls.Add(Me.lblselcom)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.ImageIndex = 17
        Me.TabPage1.Location = New System.Drawing.Point(4, 34)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(998, 632)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Test Info"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnCloseCOM
        '
        Me.btnCloseCOM.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseCOM.Location = New System.Drawing.Point(895, 68)
        Me.btnCloseCOM.Name = "btnCloseCOM"
        Me.btnCloseCOM.Size = New System.Drawing.Size(75, 55)
        Me.btnCloseCOM.TabIndex = 78
        Me.btnCloseCOM.Text = "Close COM"
        Me.btnCloseCOM.UseVisualStyleBackColor = True
        '
        'btnOpenCom
        '
        Me.btnOpenCom.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenCom.Location = New System.Drawing.Point(810, 68)
        Me.btnOpenCom.Name = "btnOpenCom"
        Me.btnOpenCom.Size = New System.Drawing.Size(75, 55)
        Me.btnOpenCom.TabIndex = 77
        Me.btnOpenCom.Text = "Open COM"
        Me.btnOpenCom.UseVisualStyleBackColor = True
        '
        'AxStrokeReader1
        '
        Me.AxStrokeReader1.Enabled = True
        Me.AxStrokeReader1.Location = New System.Drawing.Point(891, 76)
        Me.AxStrokeReader1.Name = "AxStrokeReader1"
        Me.AxStrokeReader1.OcxState = CType(resources.GetObject("AxStrokeReader1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxStrokeReader1.Size = New System.Drawing.Size(48, 48)
        Me.AxStrokeReader1.TabIndex = 76
        '
        'txtData
        '
        Me.txtData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtData.BackColor = System.Drawing.Color.White
        Me.txtData.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtData.HideSelection = False
        Me.txtData.Location = New System.Drawing.Point(568, 138)
        Me.txtData.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtData.Name = "txtData"
        Me.txtData.Size = New System.Drawing.Size(393, 452)
        Me.txtData.TabIndex = 75
        Me.txtData.Text = ""
        '
        'cboCOMs
        '
        Me.cboCOMs.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCOMs.FormattingEnabled = True
        Me.cboCOMs.Location = New System.Drawing.Point(669, 78)
        Me.cboCOMs.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cboCOMs.Name = "cboCOMs"
        Me.cboCOMs.Size = New System.Drawing.Size(85, 30)
        Me.cboCOMs.TabIndex = 71
        '
        'btnRefresh
        '
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.Location = New System.Drawing.Point(762, 77)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(34, 31)
        Me.btnRefresh.TabIndex = 73
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'lblselcom
        '
        Me.lblselcom.AutoSize = True
        Me.lblselcom.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblselcom.Location = New System.Drawing.Point(564, 78)
        Me.lblselcom.Name = "lblselcom"
        Me.lblselcom.Size = New System.Drawing.Size(99, 22)
        Me.lblselcom.TabIndex = 72
        Me.lblselcom.Text = "Select COM:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtnotes)
        Me.GroupBox2.Controls.Add(Me.txtautoid)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtnumtests)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txttestdate)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 68)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(537, 555)
        Me.GroupBox2.TabIndex = 70
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Test Series Information"
        '
        'txtnotes
        '
        Me.txtnotes.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnotes.Location = New System.Drawing.Point(19, 300)
        Me.txtnotes.Multiline = True
        Me.txtnotes.Name = "txtnotes"
        Me.txtnotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtnotes.Size = New System.Drawing.Size(485, 222)
        Me.txtnotes.TabIndex = 86
        '
        'txtautoid
        '
        Me.txtautoid.BackColor = System.Drawing.SystemColors.Control
        Me.txtautoid.Enabled = False
        Me.txtautoid.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtautoid.Location = New System.Drawing.Point(438, 227)
        Me.txtautoid.Name = "txtautoid"
        Me.txtautoid.Size = New System.Drawing.Size(95, 26)
        Me.txtautoid.TabIndex = 85
        Me.txtautoid.TabStop = False
        Me.txtautoid.Text = "0"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(434, 201)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(74, 22)
        Me.Label25.TabIndex = 84
        Me.Label25.Text = "Auto ID#"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblNav)
        Me.GroupBox3.Controls.Add(Me.btnPrev)
        Me.GroupBox3.Controls.Add(Me.btnDelete)
        Me.GroupBox3.Controls.Add(Me.btnAddnew)
        Me.GroupBox3.Controls.Add(Me.btnNext)
        Me.GroupBox3.Controls.Add(Me.Button4)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Controls.Add(Me.cboExistingSeries)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox3.Location = New System.Drawing.Point(6, 33)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(527, 151)
        Me.GroupBox3.TabIndex = 83
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Type a new series name && hit ENTER key or select existing series:"
        '
        'lblNav
        '
        Me.lblNav.AutoSize = True
        Me.lblNav.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNav.Location = New System.Drawing.Point(228, 99)
        Me.lblNav.Name = "lblNav"
        Me.lblNav.Size = New System.Drawing.Size(51, 22)
        Me.lblNav.TabIndex = 91
        Me.lblNav.Text = "# of #"
        Me.lblNav.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnPrev
        '
        Me.btnPrev.Image = CType(resources.GetObject("btnPrev.Image"), System.Drawing.Image)
        Me.btnPrev.Location = New System.Drawing.Point(101, 89)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(55, 43)
        Me.btnPrev.TabIndex = 90
        Me.btnPrev.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.Location = New System.Drawing.Point(445, 89)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(55, 43)
        Me.btnDelete.TabIndex = 89
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnAddnew
        '
        Me.btnAddnew.Image = CType(resources.GetObject("btnAddnew.Image"), System.Drawing.Image)
        Me.btnAddnew.Location = New System.Drawing.Point(15, 89)
        Me.btnAddnew.Name = "btnAddnew"
        Me.btnAddnew.Size = New System.Drawing.Size(55, 43)
        Me.btnAddnew.TabIndex = 88
        Me.btnAddnew.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.Location = New System.Drawing.Point(359, 89)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(55, 43)
        Me.btnNext.TabIndex = 87
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(359, 89)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(55, 43)
        Me.Button4.TabIndex = 86
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Button3
        '
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(101, 89)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(55, 43)
        Me.Button3.TabIndex = 85
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'cboExistingSeries
        '
        Me.cboExistingSeries.FormattingEnabled = True
        Me.cboExistingSeries.Location = New System.Drawing.Point(15, 37)
        Me.cboExistingSeries.Name = "cboExistingSeries"
        Me.cboExistingSeries.Size = New System.Drawing.Size(486, 30)
        Me.cboExistingSeries.TabIndex = 84
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(17, 275)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(155, 22)
        Me.Label8.TabIndex = 80
        Me.Label8.Text = "Series Information:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(209, 201)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(191, 22)
        Me.Label7.TabIndex = 78
        Me.Label7.Text = "No. of Completed Tests:"
        '
        'txtnumtests
        '
        Me.txtnumtests.BackColor = System.Drawing.SystemColors.Control
        Me.txtnumtests.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnumtests.Location = New System.Drawing.Point(213, 226)
        Me.txtnumtests.Name = "txtnumtests"
        Me.txtnumtests.Size = New System.Drawing.Size(142, 26)
        Me.txtnumtests.TabIndex = 77
        Me.txtnumtests.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(17, 201)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(156, 22)
        Me.Label6.TabIndex = 76
        Me.Label6.Text = "Date of Test Series:"
        '
        'txttestdate
        '
        Me.txttestdate.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttestdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txttestdate.Location = New System.Drawing.Point(21, 226)
        Me.txttestdate.Name = "txttestdate"
        Me.txttestdate.Size = New System.Drawing.Size(142, 26)
        Me.txttestdate.TabIndex = 73
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblMessage)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtL)
        Me.Panel1.Controls.Add(Me.lbl1)
        Me.Panel1.Controls.Add(Me.txtD1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(995, 62)
        Me.Panel1.TabIndex = 67
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.Red
        Me.lblMessage.Location = New System.Drawing.Point(4, 24)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(449, 22)
        Me.lblMessage.TabIndex = 74
        Me.lblMessage.Text = "Select a COM from the dropdown list to begin streaming data"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(635, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 22)
        Me.Label1.TabIndex = 73
        Me.Label1.Text = "Current Values:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, -1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(129, 22)
        Me.Label4.TabIndex = 72
        Me.Label4.Text = "COM Port Status:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(864, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 22)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "Load"
        '
        'txtL
        '
        Me.txtL.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtL.BackColor = System.Drawing.SystemColors.Control
        Me.txtL.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtL.Location = New System.Drawing.Point(868, 24)
        Me.txtL.Name = "txtL"
        Me.txtL.Size = New System.Drawing.Size(100, 26)
        Me.txtL.TabIndex = 69
        '
        'lbl1
        '
        Me.lbl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl1.AutoSize = True
        Me.lbl1.BackColor = System.Drawing.Color.Transparent
        Me.lbl1.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1.Location = New System.Drawing.Point(754, 1)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(40, 22)
        Me.lbl1.TabIndex = 64
        Me.lbl1.Text = "Disp"
        '
        'txtD1
        '
        Me.txtD1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD1.BackColor = System.Drawing.SystemColors.Control
        Me.txtD1.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtD1.Location = New System.Drawing.Point(758, 24)
        Me.txtD1.Name = "txtD1"
        Me.txtD1.Size = New System.Drawing.Size(100, 26)
        Me.txtD1.TabIndex = 63
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Panel2)
        Me.TabPage4.Controls.Add(Me.Chart2)
        Me.TabPage4.ImageIndex = 7
        Me.TabPage4.Location = New System.Drawing.Point(4, 34)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(998, 632)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Graph (Time)"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.btnZeroTime)
        Me.Panel2.Controls.Add(Me.lblWhatTest)
        Me.Panel2.Controls.Add(Me.txtnumtests2)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.btnStartTest)
        Me.Panel2.Controls.Add(Me.btnStopTest)
        Me.Panel2.Controls.Add(Me.btnZeroDisp)
        Me.Panel2.Controls.Add(Me.btnZeroLoad)
        Me.Panel2.Location = New System.Drawing.Point(6, 568)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(960, 61)
        Me.Panel2.TabIndex = 2
        '
        'btnZeroTime
        '
        Me.btnZeroTime.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnZeroTime.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZeroTime.Location = New System.Drawing.Point(281, 3)
        Me.btnZeroTime.Name = "btnZeroTime"
        Me.btnZeroTime.Size = New System.Drawing.Size(121, 58)
        Me.btnZeroTime.TabIndex = 82
        Me.btnZeroTime.Text = "Zero Time"
        Me.btnZeroTime.UseVisualStyleBackColor = True
        '
        'lblWhatTest
        '
        Me.lblWhatTest.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblWhatTest.AutoSize = True
        Me.lblWhatTest.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWhatTest.Location = New System.Drawing.Point(3, 36)
        Me.lblWhatTest.Name = "lblWhatTest"
        Me.lblWhatTest.Size = New System.Drawing.Size(0, 22)
        Me.lblWhatTest.TabIndex = 81
        '
        'txtnumtests2
        '
        Me.txtnumtests2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtnumtests2.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnumtests2.Location = New System.Drawing.Point(184, 3)
        Me.txtnumtests2.Name = "txtnumtests2"
        Me.txtnumtests2.Size = New System.Drawing.Size(43, 26)
        Me.txtnumtests2.TabIndex = 80
        Me.txtnumtests2.TabStop = False
        Me.txtnumtests2.Text = "0"
        '
        'Label26
        '
        Me.Label26.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(3, 3)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(175, 22)
        Me.Label26.TabIndex = 79
        Me.Label26.Text = "No. of Tests in Series:"
        '
        'btnStartTest
        '
        Me.btnStartTest.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnStartTest.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartTest.Location = New System.Drawing.Point(700, 3)
        Me.btnStartTest.Name = "btnStartTest"
        Me.btnStartTest.Size = New System.Drawing.Size(121, 58)
        Me.btnStartTest.TabIndex = 3
        Me.btnStartTest.Text = "Start Test (Saving Data)"
        Me.btnStartTest.UseVisualStyleBackColor = True
        '
        'btnStopTest
        '
        Me.btnStopTest.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnStopTest.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStopTest.Location = New System.Drawing.Point(836, 3)
        Me.btnStopTest.Name = "btnStopTest"
        Me.btnStopTest.Size = New System.Drawing.Size(121, 58)
        Me.btnStopTest.TabIndex = 2
        Me.btnStopTest.Text = "Stop Test (Stop Saving)"
        Me.btnStopTest.UseVisualStyleBackColor = True
        '
        'btnZeroDisp
        '
        Me.btnZeroDisp.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnZeroDisp.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZeroDisp.Location = New System.Drawing.Point(562, 3)
        Me.btnZeroDisp.Name = "btnZeroDisp"
        Me.btnZeroDisp.Size = New System.Drawing.Size(121, 58)
        Me.btnZeroDisp.TabIndex = 1
        Me.btnZeroDisp.Text = "Zero Disp"
        Me.btnZeroDisp.UseVisualStyleBackColor = True
        '
        'btnZeroLoad
        '
        Me.btnZeroLoad.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnZeroLoad.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZeroLoad.Location = New System.Drawing.Point(423, 3)
        Me.btnZeroLoad.Name = "btnZeroLoad"
        Me.btnZeroLoad.Size = New System.Drawing.Size(121, 58)
        Me.btnZeroLoad.TabIndex = 0
        Me.btnZeroLoad.Text = "Zero Load"
        Me.btnZeroLoad.UseVisualStyleBackColor = True
        '
        'Chart2
        '
        Me.Chart2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart2.Enabled = True
        Me.Chart2.Location = New System.Drawing.Point(6, 74)
        Me.Chart2.Name = "Chart2"
        Me.Chart2.OcxState = CType(resources.GetObject("Chart2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Chart2.Size = New System.Drawing.Size(973, 473)
        Me.Chart2.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Chart1)
        Me.TabPage3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPage3.ImageIndex = 14
        Me.TabPage3.Location = New System.Drawing.Point(4, 34)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(998, 632)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Graph (Load v Disp)"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart1.Enabled = True
        Me.Chart1.Location = New System.Drawing.Point(6, 74)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.OcxState = CType(resources.GetObject("Chart1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Chart1.Size = New System.Drawing.Size(960, 473)
        Me.Chart1.TabIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.btnTimeReportPic)
        Me.TabPage6.Controls.Add(Me.Button7)
        Me.TabPage6.Controls.Add(Me.btnExportTimeGraph)
        Me.TabPage6.Controls.Add(Me.btnViewData2)
        Me.TabPage6.Controls.Add(Me.ChartRtime)
        Me.TabPage6.Location = New System.Drawing.Point(4, 34)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(998, 632)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Report (Time)"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'btnTimeReportPic
        '
        Me.btnTimeReportPic.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnTimeReportPic.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTimeReportPic.Image = CType(resources.GetObject("btnTimeReportPic.Image"), System.Drawing.Image)
        Me.btnTimeReportPic.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTimeReportPic.Location = New System.Drawing.Point(177, 564)
        Me.btnTimeReportPic.Name = "btnTimeReportPic"
        Me.btnTimeReportPic.Size = New System.Drawing.Size(144, 59)
        Me.btnTimeReportPic.TabIndex = 8
        Me.btnTimeReportPic.Text = "Export as JPG"
        Me.btnTimeReportPic.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTimeReportPic.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnTimeReportPic.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button7.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button7.Location = New System.Drawing.Point(336, 564)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(144, 59)
        Me.Button7.TabIndex = 7
        Me.Button7.Text = "View Text Files"
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button7.UseVisualStyleBackColor = True
        '
        'btnExportTimeGraph
        '
        Me.btnExportTimeGraph.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExportTimeGraph.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportTimeGraph.Image = CType(resources.GetObject("btnExportTimeGraph.Image"), System.Drawing.Image)
        Me.btnExportTimeGraph.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExportTimeGraph.Location = New System.Drawing.Point(16, 564)
        Me.btnExportTimeGraph.Name = "btnExportTimeGraph"
        Me.btnExportTimeGraph.Size = New System.Drawing.Size(144, 59)
        Me.btnExportTimeGraph.TabIndex = 6
        Me.btnExportTimeGraph.Text = "Export to Word"
        Me.btnExportTimeGraph.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExportTimeGraph.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExportTimeGraph.UseVisualStyleBackColor = True
        '
        'btnViewData2
        '
        Me.btnViewData2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnViewData2.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewData2.Image = CType(resources.GetObject("btnViewData2.Image"), System.Drawing.Image)
        Me.btnViewData2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnViewData2.Location = New System.Drawing.Point(819, 564)
        Me.btnViewData2.Name = "btnViewData2"
        Me.btnViewData2.Size = New System.Drawing.Size(143, 59)
        Me.btnViewData2.TabIndex = 3
        Me.btnViewData2.Text = "View Data Grid"
        Me.btnViewData2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnViewData2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnViewData2.UseVisualStyleBackColor = True
        '
        'ChartRtime
        '
        Me.ChartRtime.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChartRtime.Enabled = True
        Me.ChartRtime.Location = New System.Drawing.Point(3, 3)
        Me.ChartRtime.Name = "ChartRtime"
        Me.ChartRtime.OcxState = CType(resources.GetObject("ChartRtime.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ChartRtime.Size = New System.Drawing.Size(959, 539)
        Me.ChartRtime.TabIndex = 2
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnExportJPG)
        Me.TabPage2.Controls.Add(Me.btnOpenFolder)
        Me.TabPage2.Controls.Add(Me.btnExportGraph)
        Me.TabPage2.Controls.Add(Me.BtnViewData)
        Me.TabPage2.Controls.Add(Me.ChartR)
        Me.TabPage2.ImageIndex = 6
        Me.TabPage2.Location = New System.Drawing.Point(4, 34)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(998, 632)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Report (Load v Disp)"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnExportJPG
        '
        Me.btnExportJPG.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExportJPG.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportJPG.Image = CType(resources.GetObject("btnExportJPG.Image"), System.Drawing.Image)
        Me.btnExportJPG.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExportJPG.Location = New System.Drawing.Point(167, 564)
        Me.btnExportJPG.Name = "btnExportJPG"
        Me.btnExportJPG.Size = New System.Drawing.Size(144, 59)
        Me.btnExportJPG.TabIndex = 5
        Me.btnExportJPG.Text = "Export as JPG"
        Me.btnExportJPG.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExportJPG.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExportJPG.UseVisualStyleBackColor = True
        '
        'btnOpenFolder
        '
        Me.btnOpenFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOpenFolder.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenFolder.Image = CType(resources.GetObject("btnOpenFolder.Image"), System.Drawing.Image)
        Me.btnOpenFolder.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnOpenFolder.Location = New System.Drawing.Point(326, 564)
        Me.btnOpenFolder.Name = "btnOpenFolder"
        Me.btnOpenFolder.Size = New System.Drawing.Size(144, 59)
        Me.btnOpenFolder.TabIndex = 4
        Me.btnOpenFolder.Text = "View Text Files"
        Me.btnOpenFolder.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnOpenFolder.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnOpenFolder.UseVisualStyleBackColor = True
        '
        'btnExportGraph
        '
        Me.btnExportGraph.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExportGraph.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportGraph.Image = CType(resources.GetObject("btnExportGraph.Image"), System.Drawing.Image)
        Me.btnExportGraph.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExportGraph.Location = New System.Drawing.Point(6, 564)
        Me.btnExportGraph.Name = "btnExportGraph"
        Me.btnExportGraph.Size = New System.Drawing.Size(144, 59)
        Me.btnExportGraph.TabIndex = 3
        Me.btnExportGraph.Text = "Export to Word"
        Me.btnExportGraph.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExportGraph.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExportGraph.UseVisualStyleBackColor = True
        '
        'BtnViewData
        '
        Me.BtnViewData.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnViewData.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnViewData.Image = CType(resources.GetObject("BtnViewData.Image"), System.Drawing.Image)
        Me.BtnViewData.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnViewData.Location = New System.Drawing.Point(823, 564)
        Me.BtnViewData.Name = "BtnViewData"
        Me.BtnViewData.Size = New System.Drawing.Size(143, 59)
        Me.BtnViewData.TabIndex = 2
        Me.BtnViewData.Text = "View Data Grid"
        Me.BtnViewData.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnViewData.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnViewData.UseVisualStyleBackColor = True
        '
        'ChartR
        '
        Me.ChartR.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChartR.Enabled = True
        Me.ChartR.Location = New System.Drawing.Point(6, 6)
        Me.ChartR.Name = "ChartR"
        Me.ChartR.OcxState = CType(resources.GetObject("ChartR.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ChartR.Size = New System.Drawing.Size(960, 539)
        Me.ChartR.TabIndex = 1
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.btnSavePrefs)
        Me.TabPage5.Controls.Add(Me.Label21)
        Me.TabPage5.Controls.Add(Me.Button5)
        Me.TabPage5.Controls.Add(Me.Button2)
        Me.TabPage5.Controls.Add(Me.GroupBox6)
        Me.TabPage5.Controls.Add(Me.GroupBox5)
        Me.TabPage5.Controls.Add(Me.GroupBox4)
        Me.TabPage5.Location = New System.Drawing.Point(4, 34)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(998, 632)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Configuration"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'btnSavePrefs
        '
        Me.btnSavePrefs.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSavePrefs.Image = CType(resources.GetObject("btnSavePrefs.Image"), System.Drawing.Image)
        Me.btnSavePrefs.Location = New System.Drawing.Point(672, 548)
        Me.btnSavePrefs.Name = "btnSavePrefs"
        Me.btnSavePrefs.Size = New System.Drawing.Size(137, 59)
        Me.btnSavePrefs.TabIndex = 7
        Me.btnSavePrefs.Text = "Save Prefs"
        Me.btnSavePrefs.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSavePrefs.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Silver
        Me.Label21.Location = New System.Drawing.Point(6, 608)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(15, 18)
        Me.Label21.TabIndex = 6
        Me.Label21.Text = "0"
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(822, 548)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(144, 59)
        Me.Button5.TabIndex = 5
        Me.Button5.Text = "View All Data Folders"
        Me.Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(486, 548)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(173, 59)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "View PDF Manual"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.cboRange)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.txtD2sen)
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.txtD1sen)
        Me.GroupBox6.Controls.Add(Me.selPot)
        Me.GroupBox6.Controls.Add(Me.selMag)
        Me.GroupBox6.Location = New System.Drawing.Point(486, 320)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(465, 208)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Displacement Sensor Type:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(251, 83)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(192, 22)
        Me.Label24.TabIndex = 24
        Me.Label24.Text = "Sensitivity (mV/mm/Ve):"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(39, 83)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(107, 22)
        Me.Label23.TabIndex = 23
        Me.Label23.Text = "Range (mm):"
        '
        'cboRange
        '
        Me.cboRange.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRange.FormattingEnabled = True
        Me.cboRange.Items.AddRange(New Object() {"128.3", "148.0", "186.3"})
        Me.cboRange.Location = New System.Drawing.Point(43, 108)
        Me.cboRange.Name = "cboRange"
        Me.cboRange.Size = New System.Drawing.Size(130, 30)
        Me.cboRange.TabIndex = 22
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(273, 168)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(55, 22)
        Me.Label20.TabIndex = 21
        Me.Label20.Text = "Disp2 "
        '
        'txtD2sen
        '
        Me.txtD2sen.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtD2sen.Location = New System.Drawing.Point(328, 165)
        Me.txtD2sen.Name = "txtD2sen"
        Me.txtD2sen.Size = New System.Drawing.Size(104, 26)
        Me.txtD2sen.TabIndex = 20
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(273, 126)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(50, 22)
        Me.Label19.TabIndex = 19
        Me.Label19.Text = "Disp1"
        '
        'txtD1sen
        '
        Me.txtD1sen.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtD1sen.Location = New System.Drawing.Point(328, 123)
        Me.txtD1sen.Name = "txtD1sen"
        Me.txtD1sen.Size = New System.Drawing.Size(104, 26)
        Me.txtD1sen.TabIndex = 18
        '
        'selPot
        '
        Me.selPot.AutoSize = True
        Me.selPot.Location = New System.Drawing.Point(229, 39)
        Me.selPot.Name = "selPot"
        Me.selPot.Size = New System.Drawing.Size(141, 26)
        Me.selPot.TabIndex = 1
        Me.selPot.TabStop = True
        Me.selPot.Text = "Potentiometric"
        Me.selPot.UseVisualStyleBackColor = True
        '
        'selMag
        '
        Me.selMag.AutoSize = True
        Me.selMag.Location = New System.Drawing.Point(19, 39)
        Me.selMag.Name = "selMag"
        Me.selMag.Size = New System.Drawing.Size(154, 26)
        Me.selMag.TabIndex = 0
        Me.selMag.TabStop = True
        Me.selMag.Text = "Magnetostrictive"
        Me.selMag.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Button1)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.txtArea)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.txtL2span)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.txtL2calcoeff)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.txtL1span)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.txtL1calcoeff)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.cboLoadCell)
        Me.GroupBox5.Location = New System.Drawing.Point(486, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(465, 302)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Load Cell/Pressure Cell Parameters:"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(229, 241)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(172, 38)
        Me.Button1.TabIndex = 18
        Me.Button1.Text = "View Load Cell Specs"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(30, 228)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(144, 22)
        Me.Label18.TabIndex = 17
        Me.Label18.Text = "Area (sq. inches):"
        '
        'txtArea
        '
        Me.txtArea.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArea.Location = New System.Drawing.Point(34, 253)
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Size = New System.Drawing.Size(168, 26)
        Me.txtArea.TabIndex = 16
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(225, 163)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(176, 22)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "Load Cell 2 Span (lbs):"
        '
        'txtL2span
        '
        Me.txtL2span.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtL2span.Location = New System.Drawing.Point(229, 188)
        Me.txtL2span.Name = "txtL2span"
        Me.txtL2span.Size = New System.Drawing.Size(168, 26)
        Me.txtL2span.TabIndex = 14
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(30, 163)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(179, 22)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "Load Cell 2 Cal. Coeff:"
        '
        'txtL2calcoeff
        '
        Me.txtL2calcoeff.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtL2calcoeff.Location = New System.Drawing.Point(34, 188)
        Me.txtL2calcoeff.Name = "txtL2calcoeff"
        Me.txtL2calcoeff.Size = New System.Drawing.Size(168, 26)
        Me.txtL2calcoeff.TabIndex = 12
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(225, 100)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(176, 22)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "Load Cell 1 Span (lbs):"
        '
        'txtL1span
        '
        Me.txtL1span.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtL1span.Location = New System.Drawing.Point(229, 125)
        Me.txtL1span.Name = "txtL1span"
        Me.txtL1span.Size = New System.Drawing.Size(168, 26)
        Me.txtL1span.TabIndex = 10
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(30, 100)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(179, 22)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Load Cell 1 Cal. Coeff:"
        '
        'txtL1calcoeff
        '
        Me.txtL1calcoeff.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtL1calcoeff.Location = New System.Drawing.Point(34, 125)
        Me.txtL1calcoeff.Name = "txtL1calcoeff"
        Me.txtL1calcoeff.Size = New System.Drawing.Size(168, 26)
        Me.txtL1calcoeff.TabIndex = 8
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(30, 60)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(143, 22)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "Default Load Cell:"
        '
        'cboLoadCell
        '
        Me.cboLoadCell.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLoadCell.FormattingEnabled = True
        Me.cboLoadCell.Items.AddRange(New Object() {"Load Cell 1", "Load Cell 2"})
        Me.cboLoadCell.Location = New System.Drawing.Point(196, 52)
        Me.cboLoadCell.Name = "cboLoadCell"
        Me.cboLoadCell.Size = New System.Drawing.Size(201, 30)
        Me.cboLoadCell.TabIndex = 6
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblsecs)
        Me.GroupBox4.Controls.Add(Me.txtSecsMax)
        Me.GroupBox4.Controls.Add(Me.chkCustom)
        Me.GroupBox4.Controls.Add(Me.PictureBox1)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.txtMaxDisp)
        Me.GroupBox4.Controls.Add(Me.txtMaxLoad)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.cboDisp)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.cboLoad)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.cboSaveInt)
        Me.GroupBox4.Controls.Add(Me.label5)
        Me.GroupBox4.Controls.Add(Me.cboUnits)
        Me.GroupBox4.Location = New System.Drawing.Point(22, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(438, 590)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Graphing Preferences:"
        '
        'lblsecs
        '
        Me.lblsecs.AutoSize = True
        Me.lblsecs.Location = New System.Drawing.Point(311, 268)
        Me.lblsecs.Name = "lblsecs"
        Me.lblsecs.Size = New System.Drawing.Size(43, 22)
        Me.lblsecs.TabIndex = 19
        Me.lblsecs.Text = "Secs"
        '
        'txtSecsMax
        '
        Me.txtSecsMax.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecsMax.Location = New System.Drawing.Point(364, 265)
        Me.txtSecsMax.Name = "txtSecsMax"
        Me.txtSecsMax.Size = New System.Drawing.Size(68, 26)
        Me.txtSecsMax.TabIndex = 18
        '
        'chkCustom
        '
        Me.chkCustom.AutoSize = True
        Me.chkCustom.Location = New System.Drawing.Point(33, 237)
        Me.chkCustom.Name = "chkCustom"
        Me.chkCustom.Size = New System.Drawing.Size(336, 26)
        Me.chkCustom.TabIndex = 17
        Me.chkCustom.Text = "Use Custom Graph Maximum Axis Values:"
        Me.chkCustom.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(33, 312)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(376, 247)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(161, 269)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(47, 22)
        Me.Label22.TabIndex = 15
        Me.Label22.Text = "Load"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(29, 269)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 22)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Disp"
        '
        'txtMaxDisp
        '
        Me.txtMaxDisp.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxDisp.Location = New System.Drawing.Point(76, 265)
        Me.txtMaxDisp.Name = "txtMaxDisp"
        Me.txtMaxDisp.Size = New System.Drawing.Size(69, 26)
        Me.txtMaxDisp.TabIndex = 12
        '
        'txtMaxLoad
        '
        Me.txtMaxLoad.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxLoad.Location = New System.Drawing.Point(214, 266)
        Me.txtMaxLoad.Name = "txtMaxLoad"
        Me.txtMaxLoad.Size = New System.Drawing.Size(68, 26)
        Me.txtMaxLoad.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 569)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(223, 18)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "*Note: all values are saved as metric"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(29, 91)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(116, 22)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Displacement:"
        '
        'cboDisp
        '
        Me.cboDisp.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDisp.FormattingEnabled = True
        Me.cboDisp.Items.AddRange(New Object() {"Disp 1", "Disp 2", "Average", "Difference (1-2)"})
        Me.cboDisp.Location = New System.Drawing.Point(195, 86)
        Me.cboDisp.Name = "cboDisp"
        Me.cboDisp.Size = New System.Drawing.Size(201, 30)
        Me.cboDisp.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(29, 142)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(123, 22)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Load/Pressure:"
        '
        'cboLoad
        '
        Me.cboLoad.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLoad.FormattingEnabled = True
        Me.cboLoad.Items.AddRange(New Object() {"Pressure Cell (Port 3)", "Load Cell (Port 4)"})
        Me.cboLoad.Location = New System.Drawing.Point(195, 136)
        Me.cboLoad.Name = "cboLoad"
        Me.cboLoad.Size = New System.Drawing.Size(201, 30)
        Me.cboLoad.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(29, 193)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(160, 22)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Save Interval (secs):"
        '
        'cboSaveInt
        '
        Me.cboSaveInt.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSaveInt.FormattingEnabled = True
        Me.cboSaveInt.Items.AddRange(New Object() {"All Incoming", "5", "10", "30", "60"})
        Me.cboSaveInt.Location = New System.Drawing.Point(195, 188)
        Me.cboSaveInt.Name = "cboSaveInt"
        Me.cboSaveInt.Size = New System.Drawing.Size(201, 30)
        Me.cboSaveInt.TabIndex = 2
        Me.cboSaveInt.Text = "All Incoming"
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(29, 40)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(127, 22)
        Me.label5.TabIndex = 1
        Me.label5.Text = "Graphing Units:"
        '
        'cboUnits
        '
        Me.cboUnits.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUnits.FormattingEnabled = True
        Me.cboUnits.Items.AddRange(New Object() {"All Metric", "All Imperial", "Metric Disp, Imperial Load", "Imperial Disp, Metric Load"})
        Me.cboUnits.Location = New System.Drawing.Point(195, 37)
        Me.cboUnits.Name = "cboUnits"
        Me.cboUnits.Size = New System.Drawing.Size(201, 30)
        Me.cboUnits.TabIndex = 0
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Pulltest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1021, 681)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Pulltest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VelvoVo's PULLTEST ver 5.1.5"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.AxStrokeReader1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        CType(Me.ChartRtime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.ChartR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
