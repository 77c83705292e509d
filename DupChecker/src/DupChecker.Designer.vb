Partial Class DupChecker
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DupChecker))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GPwelcome = New Ascend.Windows.Forms.GradientPanel()
        Me.LBwelcome = New System.Windows.Forms.Label()
        Me.LBversion = New System.Windows.Forms.Label()
        Me.LLeldedor = New System.Windows.Forms.LinkLabel()
        Me.GBone = New System.Windows.Forms.GroupBox()
        Me.GradientPanel1 = New Ascend.Windows.Forms.GradientPanel()
        Me.RBacl = New System.Windows.Forms.RadioButton()
        Me.RBaccess = New System.Windows.Forms.RadioButton()
        Me.RBsqlserver = New System.Windows.Forms.RadioButton()
        Me.RBpostgres = New System.Windows.Forms.RadioButton()
        Me.GNBclear = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.RBxml = New System.Windows.Forms.RadioButton()
        Me.RBexcel = New System.Windows.Forms.RadioButton()
        Me.RBodbc = New System.Windows.Forms.RadioButton()
        Me.RBLflatfile = New System.Windows.Forms.RadioButton()
        Me.TBparams = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GradientNavigationButton7 = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GradientPanel4 = New Ascend.Windows.Forms.GradientPanel()
        Me.LBexcelname = New System.Windows.Forms.Label()
        Me.GNBselectexcel = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GBexcel = New System.Windows.Forms.GroupBox()
        Me.GNBtestexcel = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.LBworksheet = New System.Windows.Forms.Label()
        Me.CMBworkbook = New System.Windows.Forms.ComboBox()
        Me.CBexceltitles = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GradientNavigationButton8 = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GradientPanel7 = New Ascend.Windows.Forms.GradientPanel()
        Me.LBflatfilename = New System.Windows.Forms.Label()
        Me.GNBselectflatfile = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GBflatfileparameters = New System.Windows.Forms.GroupBox()
        Me.TBflatfilestartsatline = New System.Windows.Forms.TextBox()
        Me.LBflatfilestartsat = New System.Windows.Forms.Label()
        Me.TBtextqualifier = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.TBother = New System.Windows.Forms.TextBox()
        Me.RBother = New System.Windows.Forms.RadioButton()
        Me.RBspace = New System.Windows.Forms.RadioButton()
        Me.RBcomma = New System.Windows.Forms.RadioButton()
        Me.RBsemicolon = New System.Windows.Forms.RadioButton()
        Me.RBtab = New System.Windows.Forms.RadioButton()
        Me.GradientNavigationButton3 = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.CBflatfiletitles = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GradientNavigationButton10 = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GradientPanel3 = New Ascend.Windows.Forms.GradientPanel()
        Me.LBtablename = New System.Windows.Forms.Label()
        Me.GBtableorsql = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GNBselectodbcview = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GNBtestodbc = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GNBselecttable = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.BTselectbefore = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GBcredentials = New System.Windows.Forms.GroupBox()
        Me.TBpassword = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TBuserid = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CMBdsn = New System.Windows.Forms.ComboBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GNBhelp = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GradientPanel8 = New Ascend.Windows.Forms.GradientPanel()
        Me.LBxmlfile = New System.Windows.Forms.Label()
        Me.GNBselectxml = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GBxmltest = New System.Windows.Forms.GroupBox()
        Me.GNBtestxmlconnection = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GradientNavigationButton12 = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GradientNavigationButton9 = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GradientPanel5 = New Ascend.Windows.Forms.GradientPanel()
        Me.LBpgtablename = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.LBor = New System.Windows.Forms.Label()
        Me.GNBpgselectview = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GradientNavigationButton2 = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GNBtestpostgresconnection = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CBpgssl = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TBport = New System.Windows.Forms.TextBox()
        Me.TBpgpassword = New System.Windows.Forms.TextBox()
        Me.TBdatabase = New System.Windows.Forms.TextBox()
        Me.TBusername = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CBssl = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TBserver = New System.Windows.Forms.TextBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.CMBdatabasenames = New System.Windows.Forms.ComboBox()
        Me.GBmssecurity = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TBsspassword = New System.Windows.Forms.TextBox()
        Me.TBssusername = New System.Windows.Forms.TextBox()
        Me.CBintegrated = New System.Windows.Forms.CheckBox()
        Me.GradientNavigationButton11 = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GradientPanel6 = New Ascend.Windows.Forms.GradientPanel()
        Me.LBsstablename = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GNBselectview = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GNBssselecttable = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.BTsssql = New System.Windows.Forms.Button()
        Me.GNBsstestconnection = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TBssserver = New System.Windows.Forms.TextBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.GradientPanel10 = New Ascend.Windows.Forms.GradientPanel()
        Me.LBaccesstablename = New System.Windows.Forms.Label()
        Me.CBaccess_passwordprotected = New System.Windows.Forms.CheckBox()
        Me.GNBselectaccessdatabase = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GBaccesstableorsql = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GNBselectaccessview = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GradientNavigationButton15 = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GradientNavigationButton16 = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.BTaccesssql = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GNBaccesshelp = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GradientPanel9 = New Ascend.Windows.Forms.GradientPanel()
        Me.LBaccess = New System.Windows.Forms.Label()
        Me.GBaccess_credentials = New System.Windows.Forms.GroupBox()
        Me.TBaccess_password = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.GBaclparameters = New System.Windows.Forms.GroupBox()
        Me.GradientPanel11 = New Ascend.Windows.Forms.GradientPanel()
        Me.LBaclfilename = New System.Windows.Forms.Label()
        Me.GNBaclselectfilename = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GNBacltest = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GradientNavigationButton14 = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GNBaclpanel = New Ascend.Windows.Forms.GradientPanel()
        Me.LBacldictionaryfilename = New System.Windows.Forms.Label()
        Me.GNBaclselectdictionary = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.LLacl = New System.Windows.Forms.LinkLabel()
        Me.GBtwo = New System.Windows.Forms.GroupBox()
        Me.GradientNavigationButton1 = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GNBselectcolumns = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GradientPanel2 = New Ascend.Windows.Forms.GradientPanel()
        Me.LBselectedcolumns = New System.Windows.Forms.Label()
        Me.GBthree = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TLPselect = New System.Windows.Forms.TableLayoutPanel()
        Me.GNBWarning = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GNBminus10 = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GNBplusten = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GradientNavigationButton4 = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GNBadvancedoptions = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.TBvalue = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TrBtrackbar = New System.Windows.Forms.TrackBar()
        Me.GBfour = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GNBBatchMode = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GradientNavigationButton17 = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GradientNavigationButton6 = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GBmanualsearch = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GBcancel = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GradientNavigationButton5 = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GBfindduplicates = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GNBsavesettings = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GNBexitapp = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GradientNavigationButton13 = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GNBactivate = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.OFDflatfile = New System.Windows.Forms.OpenFileDialog()
        Me.OFPexcelfile = New System.Windows.Forms.OpenFileDialog()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.OFDxml = New System.Windows.Forms.OpenFileDialog()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.OFDaccess = New System.Windows.Forms.OpenFileDialog()
        Me.OFDacldictionary = New System.Windows.Forms.OpenFileDialog()
        Me.OFDaclfilename = New System.Windows.Forms.OpenFileDialog()
        Me.WarningTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GPwelcome.SuspendLayout()
        Me.GBone.SuspendLayout()
        Me.GradientPanel1.SuspendLayout()
        Me.TBparams.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GradientPanel4.SuspendLayout()
        Me.GBexcel.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GradientPanel7.SuspendLayout()
        Me.GBflatfileparameters.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GradientPanel3.SuspendLayout()
        Me.GBtableorsql.SuspendLayout()
        Me.GBcredentials.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GradientPanel8.SuspendLayout()
        Me.GBxmltest.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GradientPanel5.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GBmssecurity.SuspendLayout()
        Me.GradientPanel6.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GradientPanel10.SuspendLayout()
        Me.GBaccesstableorsql.SuspendLayout()
        Me.GradientPanel9.SuspendLayout()
        Me.GBaccess_credentials.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GBaclparameters.SuspendLayout()
        Me.GradientPanel11.SuspendLayout()
        Me.GNBaclpanel.SuspendLayout()
        Me.GBtwo.SuspendLayout()
        Me.GradientPanel2.SuspendLayout()
        Me.GBthree.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.TrBtrackbar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBfour.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 74.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GPwelcome, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LBversion, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LLeldedor, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GBone, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GBtwo, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.GBthree, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.GBfour, 0, 4)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(8, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 256.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 97.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(869, 584)
        Me.TableLayoutPanel1.TabIndex = 71
        '
        'GPwelcome
        '
        Me.GPwelcome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GPwelcome.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GPwelcome.Controls.Add(Me.LBwelcome)
        Me.GPwelcome.GradientHighColor = System.Drawing.Color.YellowGreen
        Me.GPwelcome.GradientLowColor = System.Drawing.Color.White
        Me.GPwelcome.Location = New System.Drawing.Point(72, 3)
        Me.GPwelcome.Name = "GPwelcome"
        Me.GPwelcome.Size = New System.Drawing.Size(637, 18)
        Me.GPwelcome.TabIndex = 52
        '
        'LBwelcome
        '
        Me.LBwelcome.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LBwelcome.AutoSize = True
        Me.LBwelcome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBwelcome.Location = New System.Drawing.Point(3, 3)
        Me.LBwelcome.Name = "LBwelcome"
        Me.LBwelcome.Size = New System.Drawing.Size(73, 16)
        Me.LBwelcome.TabIndex = 20
        Me.LBwelcome.Text = "Welcome"
        Me.LBwelcome.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LBversion
        '
        Me.LBversion.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LBversion.AutoSize = True
        Me.LBversion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBversion.Location = New System.Drawing.Point(3, 6)
        Me.LBversion.Name = "LBversion"
        Me.LBversion.Size = New System.Drawing.Size(52, 13)
        Me.LBversion.TabIndex = 68
        Me.LBversion.Text = "Label29"
        '
        'LLeldedor
        '
        Me.LLeldedor.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LLeldedor.AutoSize = True
        Me.LLeldedor.Location = New System.Drawing.Point(715, 6)
        Me.LLeldedor.Name = "LLeldedor"
        Me.LLeldedor.Size = New System.Drawing.Size(151, 13)
        Me.LLeldedor.TabIndex = 51
        Me.LLeldedor.TabStop = True
        Me.LLeldedor.Text = "https://www.dedupe-vendor.example"
        Me.LLeldedor.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GBone
        '
        Me.GBone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GBone.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TableLayoutPanel1.SetColumnSpan(Me.GBone, 3)
        Me.GBone.Controls.Add(Me.GradientPanel1)
        Me.GBone.Controls.Add(Me.TBparams)
        Me.GBone.Location = New System.Drawing.Point(3, 28)
        Me.GBone.Name = "GBone"
        Me.GBone.Size = New System.Drawing.Size(863, 250)
        Me.GBone.TabIndex = 69
        Me.GBone.TabStop = False
        Me.GBone.Text = "STEP 1: Select Data Source"
        '
        'GradientPanel1
        '
        Me.GradientPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GradientPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientPanel1.Controls.Add(Me.RBacl)
        Me.GradientPanel1.Controls.Add(Me.RBaccess)
        Me.GradientPanel1.Controls.Add(Me.RBsqlserver)
        Me.GradientPanel1.Controls.Add(Me.RBpostgres)
        Me.GradientPanel1.Controls.Add(Me.GNBclear)
        Me.GradientPanel1.Controls.Add(Me.RBxml)
        Me.GradientPanel1.Controls.Add(Me.RBexcel)
        Me.GradientPanel1.Controls.Add(Me.RBodbc)
        Me.GradientPanel1.Controls.Add(Me.RBLflatfile)
        Me.GradientPanel1.GradientHighColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.GradientPanel1.GradientLowColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.GradientPanel1.Location = New System.Drawing.Point(7, 19)
        Me.GradientPanel1.Name = "GradientPanel1"
        Me.GradientPanel1.Size = New System.Drawing.Size(850, 46)
        Me.GradientPanel1.TabIndex = 5
        '
        'RBacl
        '
        Me.RBacl.AutoSize = True
        Me.RBacl.Location = New System.Drawing.Point(685, 16)
        Me.RBacl.Name = "RBacl"
        Me.RBacl.Size = New System.Drawing.Size(45, 17)
        Me.RBacl.TabIndex = 54
        Me.RBacl.TabStop = True
        Me.RBacl.Text = "ACL"
        Me.RBacl.UseVisualStyleBackColor = True
        '
        'RBaccess
        '
        Me.RBaccess.AutoSize = True
        Me.RBaccess.Location = New System.Drawing.Point(600, 16)
        Me.RBaccess.Name = "RBaccess"
        Me.RBaccess.Size = New System.Drawing.Size(79, 17)
        Me.RBaccess.TabIndex = 53
        Me.RBaccess.TabStop = True
        Me.RBaccess.Text = "MS Access"
        Me.RBaccess.UseVisualStyleBackColor = True
        '
        'RBsqlserver
        '
        Me.RBsqlserver.AutoSize = True
        Me.RBsqlserver.Location = New System.Drawing.Point(7, 16)
        Me.RBsqlserver.Name = "RBsqlserver"
        Me.RBsqlserver.Size = New System.Drawing.Size(93, 17)
        Me.RBsqlserver.TabIndex = 52
        Me.RBsqlserver.TabStop = True
        Me.RBsqlserver.Text = "MS Sql Server"
        Me.RBsqlserver.UseVisualStyleBackColor = True
        '
        'RBpostgres
        '
        Me.RBpostgres.AutoSize = True
        Me.RBpostgres.Location = New System.Drawing.Point(360, 16)
        Me.RBpostgres.Name = "RBpostgres"
        Me.RBpostgres.Size = New System.Drawing.Size(105, 17)
        Me.RBpostgres.TabIndex = 51
        Me.RBpostgres.TabStop = True
        Me.RBpostgres.Text = "Postgres (ODBC)"
        Me.RBpostgres.UseVisualStyleBackColor = True
        '
        'GNBclear
        '
        Me.GNBclear.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBclear.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBclear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBclear.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBclear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBclear.GradientLowColor = System.Drawing.Color.Yellow
        Me.GNBclear.HighlightGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.GNBclear.Location = New System.Drawing.Point(729, 10)
        Me.GNBclear.Name = "GNBclear"
        Me.GNBclear.Size = New System.Drawing.Size(117, 23)
        Me.GNBclear.StayActiveAfterClick = False
        Me.GNBclear.TabIndex = 50
        CType(Me.GNBclear, Ascend.Windows.Forms.GradientCaption).Text = "CLEAR"
        CType(Me.GNBclear, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RBxml
        '
        Me.RBxml.AutoSize = True
        Me.RBxml.Location = New System.Drawing.Point(262, 16)
        Me.RBxml.Name = "RBxml"
        Me.RBxml.Size = New System.Drawing.Size(92, 17)
        Me.RBxml.TabIndex = 3
        Me.RBxml.TabStop = True
        Me.RBxml.Text = "Xml document"
        Me.RBxml.UseVisualStyleBackColor = True
        '
        'RBexcel
        '
        Me.RBexcel.AutoSize = True
        Me.RBexcel.Location = New System.Drawing.Point(102, 16)
        Me.RBexcel.Name = "RBexcel"
        Me.RBexcel.Size = New System.Drawing.Size(51, 17)
        Me.RBexcel.TabIndex = 0
        Me.RBexcel.TabStop = True
        Me.RBexcel.Text = "Excel"
        Me.RBexcel.UseVisualStyleBackColor = True
        '
        'RBodbc
        '
        Me.RBodbc.AutoSize = True
        Me.RBodbc.Location = New System.Drawing.Point(471, 16)
        Me.RBodbc.Name = "RBodbc"
        Me.RBodbc.Size = New System.Drawing.Size(123, 17)
        Me.RBodbc.TabIndex = 2
        Me.RBodbc.TabStop = True
        Me.RBodbc.Text = "Any ODBC database"
        Me.RBodbc.UseVisualStyleBackColor = True
        '
        'RBLflatfile
        '
        Me.RBLflatfile.AutoSize = True
        Me.RBLflatfile.Location = New System.Drawing.Point(159, 16)
        Me.RBLflatfile.Name = "RBLflatfile"
        Me.RBLflatfile.Size = New System.Drawing.Size(107, 17)
        Me.RBLflatfile.TabIndex = 1
        Me.RBLflatfile.TabStop = True
        Me.RBLflatfile.Text = "Delimited Flat File"
        Me.RBLflatfile.UseVisualStyleBackColor = True
        '
        'TBparams
        '
        Me.TBparams.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TBparams.Controls.Add(Me.TabPage1)
        Me.TBparams.Controls.Add(Me.TabPage2)
        Me.TBparams.Controls.Add(Me.TabPage3)
        Me.TBparams.Controls.Add(Me.TabPage4)
        Me.TBparams.Controls.Add(Me.TabPage5)
        Me.TBparams.Controls.Add(Me.TabPage6)
        Me.TBparams.Controls.Add(Me.TabPage7)
        Me.TBparams.Controls.Add(Me.TabPage8)
        Me.TBparams.Controls.Add(Me.TabPage9)
        Me.TBparams.Location = New System.Drawing.Point(7, 51)
        Me.TBparams.Name = "TBparams"
        Me.TBparams.SelectedIndex = 0
        Me.TBparams.Size = New System.Drawing.Size(850, 199)
        Me.TBparams.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage1.Controls.Add(Me.GradientNavigationButton7)
        Me.TabPage1.Controls.Add(Me.GradientPanel4)
        Me.TabPage1.Controls.Add(Me.GNBselectexcel)
        Me.TabPage1.Controls.Add(Me.GBexcel)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(842, 173)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        '
        'GradientNavigationButton7
        '
        Me.GradientNavigationButton7.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton7.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GradientNavigationButton7.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientNavigationButton7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientNavigationButton7.ForeColor = System.Drawing.Color.White
        Me.GradientNavigationButton7.GradientLowColor = System.Drawing.Color.Blue
        Me.GradientNavigationButton7.Location = New System.Drawing.Point(3, 13)
        Me.GradientNavigationButton7.Name = "GradientNavigationButton7"
        Me.GradientNavigationButton7.Size = New System.Drawing.Size(29, 26)
        Me.GradientNavigationButton7.StayActiveAfterClick = False
        Me.GradientNavigationButton7.TabIndex = 52
        CType(Me.GradientNavigationButton7, Ascend.Windows.Forms.GradientCaption).Text = "?"
        CType(Me.GradientNavigationButton7, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientPanel4
        '
        Me.GradientPanel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GradientPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientPanel4.Controls.Add(Me.LBexcelname)
        Me.GradientPanel4.GradientHighColor = System.Drawing.Color.YellowGreen
        Me.GradientPanel4.GradientLowColor = System.Drawing.Color.White
        Me.GradientPanel4.Location = New System.Drawing.Point(218, 14)
        Me.GradientPanel4.Name = "GradientPanel4"
        Me.GradientPanel4.Size = New System.Drawing.Size(618, 25)
        Me.GradientPanel4.TabIndex = 51
        '
        'LBexcelname
        '
        Me.LBexcelname.AutoSize = True
        Me.LBexcelname.BackColor = System.Drawing.Color.Transparent
        Me.LBexcelname.Location = New System.Drawing.Point(5, 4)
        Me.LBexcelname.Name = "LBexcelname"
        Me.LBexcelname.Size = New System.Drawing.Size(39, 13)
        Me.LBexcelname.TabIndex = 19
        Me.LBexcelname.Text = "Label2"
        Me.LBexcelname.Visible = False
        '
        'GNBselectexcel
        '
        Me.GNBselectexcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBselectexcel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBselectexcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBselectexcel.GradientLowColor = System.Drawing.Color.YellowGreen
        Me.GNBselectexcel.Location = New System.Drawing.Point(35, 13)
        Me.GNBselectexcel.Name = "GNBselectexcel"
        Me.GNBselectexcel.Size = New System.Drawing.Size(175, 26)
        Me.GNBselectexcel.StayActiveAfterClick = False
        Me.GNBselectexcel.TabIndex = 49
        CType(Me.GNBselectexcel, Ascend.Windows.Forms.GradientCaption).Text = "Select an Excel file"
        CType(Me.GNBselectexcel, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GBexcel
        '
        Me.GBexcel.Controls.Add(Me.GNBtestexcel)
        Me.GBexcel.Controls.Add(Me.LBworksheet)
        Me.GBexcel.Controls.Add(Me.CMBworkbook)
        Me.GBexcel.Controls.Add(Me.CBexceltitles)
        Me.GBexcel.Controls.Add(Me.Label8)
        Me.GBexcel.Location = New System.Drawing.Point(6, 45)
        Me.GBexcel.Name = "GBexcel"
        Me.GBexcel.Size = New System.Drawing.Size(836, 120)
        Me.GBexcel.TabIndex = 18
        Me.GBexcel.TabStop = False
        Me.GBexcel.Text = "Excel Parameters"
        Me.GBexcel.Visible = False
        '
        'GNBtestexcel
        '
        Me.GNBtestexcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBtestexcel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBtestexcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBtestexcel.GradientLowColor = System.Drawing.Color.OliveDrab
        Me.GNBtestexcel.Location = New System.Drawing.Point(29, 88)
        Me.GNBtestexcel.Name = "GNBtestexcel"
        Me.GNBtestexcel.Size = New System.Drawing.Size(175, 26)
        Me.GNBtestexcel.StayActiveAfterClick = False
        Me.GNBtestexcel.TabIndex = 48
        CType(Me.GNBtestexcel, Ascend.Windows.Forms.GradientCaption).Text = "Test Excel Connection"
        CType(Me.GNBtestexcel, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LBworksheet
        '
        Me.LBworksheet.AutoSize = True
        Me.LBworksheet.Location = New System.Drawing.Point(26, 51)
        Me.LBworksheet.Name = "LBworksheet"
        Me.LBworksheet.Size = New System.Drawing.Size(92, 13)
        Me.LBworksheet.TabIndex = 34
        Me.LBworksheet.Text = "Select worksheet:"
        '
        'CMBworkbook
        '
        Me.CMBworkbook.FormattingEnabled = True
        Me.CMBworkbook.Location = New System.Drawing.Point(402, 48)
        Me.CMBworkbook.Name = "CMBworkbook"
        Me.CMBworkbook.Size = New System.Drawing.Size(290, 21)
        Me.CMBworkbook.TabIndex = 33
        '
        'CBexceltitles
        '
        Me.CBexceltitles.AutoSize = True
        Me.CBexceltitles.Checked = True
        Me.CBexceltitles.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBexceltitles.Location = New System.Drawing.Point(402, 20)
        Me.CBexceltitles.Name = "CBexceltitles"
        Me.CBexceltitles.Size = New System.Drawing.Size(15, 14)
        Me.CBexceltitles.TabIndex = 32
        Me.CBexceltitles.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(26, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(293, 13)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Does the first line of the file contain titles / column headings?"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage2.Controls.Add(Me.GradientNavigationButton8)
        Me.TabPage2.Controls.Add(Me.GradientPanel7)
        Me.TabPage2.Controls.Add(Me.GNBselectflatfile)
        Me.TabPage2.Controls.Add(Me.GBflatfileparameters)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(842, 173)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        '
        'GradientNavigationButton8
        '
        Me.GradientNavigationButton8.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton8.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GradientNavigationButton8.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientNavigationButton8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientNavigationButton8.ForeColor = System.Drawing.Color.White
        Me.GradientNavigationButton8.GradientLowColor = System.Drawing.Color.Blue
        Me.GradientNavigationButton8.Location = New System.Drawing.Point(3, 10)
        Me.GradientNavigationButton8.Name = "GradientNavigationButton8"
        Me.GradientNavigationButton8.Size = New System.Drawing.Size(29, 26)
        Me.GradientNavigationButton8.StayActiveAfterClick = False
        Me.GradientNavigationButton8.TabIndex = 55
        CType(Me.GradientNavigationButton8, Ascend.Windows.Forms.GradientCaption).Text = "?"
        CType(Me.GradientNavigationButton8, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientPanel7
        '
        Me.GradientPanel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GradientPanel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientPanel7.Controls.Add(Me.LBflatfilename)
        Me.GradientPanel7.GradientHighColor = System.Drawing.Color.YellowGreen
        Me.GradientPanel7.GradientLowColor = System.Drawing.Color.White
        Me.GradientPanel7.Location = New System.Drawing.Point(218, 12)
        Me.GradientPanel7.Name = "GradientPanel7"
        Me.GradientPanel7.Size = New System.Drawing.Size(625, 25)
        Me.GradientPanel7.TabIndex = 54
        '
        'LBflatfilename
        '
        Me.LBflatfilename.AutoSize = True
        Me.LBflatfilename.BackColor = System.Drawing.Color.Transparent
        Me.LBflatfilename.Location = New System.Drawing.Point(5, 4)
        Me.LBflatfilename.Name = "LBflatfilename"
        Me.LBflatfilename.Size = New System.Drawing.Size(39, 13)
        Me.LBflatfilename.TabIndex = 19
        Me.LBflatfilename.Text = "Label2"
        Me.LBflatfilename.Visible = False
        '
        'GNBselectflatfile
        '
        Me.GNBselectflatfile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBselectflatfile.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBselectflatfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBselectflatfile.GradientLowColor = System.Drawing.Color.YellowGreen
        Me.GNBselectflatfile.Location = New System.Drawing.Point(35, 10)
        Me.GNBselectflatfile.Name = "GNBselectflatfile"
        Me.GNBselectflatfile.StayActiveAfterClick = False
        Me.GNBselectflatfile.TabIndex = 53
        CType(Me.GNBselectflatfile, Ascend.Windows.Forms.GradientCaption).Text = "Select a flat file"
        CType(Me.GNBselectflatfile, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GBflatfileparameters
        '
        Me.GBflatfileparameters.Controls.Add(Me.TBflatfilestartsatline)
        Me.GBflatfileparameters.Controls.Add(Me.LBflatfilestartsat)
        Me.GBflatfileparameters.Controls.Add(Me.TBtextqualifier)
        Me.GBflatfileparameters.Controls.Add(Me.Label18)
        Me.GBflatfileparameters.Controls.Add(Me.GroupBox8)
        Me.GBflatfileparameters.Controls.Add(Me.GradientNavigationButton3)
        Me.GBflatfileparameters.Controls.Add(Me.CBflatfiletitles)
        Me.GBflatfileparameters.Controls.Add(Me.Label25)
        Me.GBflatfileparameters.Location = New System.Drawing.Point(6, 42)
        Me.GBflatfileparameters.Name = "GBflatfileparameters"
        Me.GBflatfileparameters.Size = New System.Drawing.Size(836, 120)
        Me.GBflatfileparameters.TabIndex = 52
        Me.GBflatfileparameters.TabStop = False
        Me.GBflatfileparameters.Text = "Flat File Parameters"
        Me.GBflatfileparameters.Visible = False
        '
        'TBflatfilestartsatline
        '
        Me.TBflatfilestartsatline.Location = New System.Drawing.Point(431, 40)
        Me.TBflatfilestartsatline.Margin = New System.Windows.Forms.Padding(2)
        Me.TBflatfilestartsatline.Name = "TBflatfilestartsatline"
        Me.TBflatfilestartsatline.Size = New System.Drawing.Size(19, 20)
        Me.TBflatfilestartsatline.TabIndex = 55
        Me.TBflatfilestartsatline.Text = "1"
        '
        'LBflatfilestartsat
        '
        Me.LBflatfilestartsat.AutoSize = True
        Me.LBflatfilestartsat.Location = New System.Drawing.Point(29, 43)
        Me.LBflatfilestartsat.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LBflatfilestartsat.Name = "LBflatfilestartsat"
        Me.LBflatfilestartsat.Size = New System.Drawing.Size(204, 13)
        Me.LBflatfilestartsat.TabIndex = 54
        Me.LBflatfilestartsat.Text = "Flat file starts at line (include the title line): "
        '
        'TBtextqualifier
        '
        Me.TBtextqualifier.Location = New System.Drawing.Point(432, 60)
        Me.TBtextqualifier.MaxLength = 1
        Me.TBtextqualifier.Name = "TBtextqualifier"
        Me.TBtextqualifier.Size = New System.Drawing.Size(19, 20)
        Me.TBtextqualifier.TabIndex = 51
        Me.TBtextqualifier.Text = """"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(26, 64)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(388, 13)
        Me.Label18.TabIndex = 50
        Me.Label18.Text = "Text qualifier used to indicate text containing delimiter("",""), typically doubl" & _
    "e quote:"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.TBother)
        Me.GroupBox8.Controls.Add(Me.RBother)
        Me.GroupBox8.Controls.Add(Me.RBspace)
        Me.GroupBox8.Controls.Add(Me.RBcomma)
        Me.GroupBox8.Controls.Add(Me.RBsemicolon)
        Me.GroupBox8.Controls.Add(Me.RBtab)
        Me.GroupBox8.Location = New System.Drawing.Point(487, 20)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(314, 65)
        Me.GroupBox8.TabIndex = 49
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Select Delimiters"
        '
        'TBother
        '
        Me.TBother.Location = New System.Drawing.Point(258, 18)
        Me.TBother.MaxLength = 1
        Me.TBother.Name = "TBother"
        Me.TBother.Size = New System.Drawing.Size(25, 20)
        Me.TBother.TabIndex = 5
        '
        'RBother
        '
        Me.RBother.AutoSize = True
        Me.RBother.Location = New System.Drawing.Point(186, 20)
        Me.RBother.Name = "RBother"
        Me.RBother.Size = New System.Drawing.Size(66, 17)
        Me.RBother.TabIndex = 4
        Me.RBother.Text = "Other -->"
        Me.RBother.UseVisualStyleBackColor = True
        '
        'RBspace
        '
        Me.RBspace.AutoSize = True
        Me.RBspace.Location = New System.Drawing.Point(105, 44)
        Me.RBspace.Name = "RBspace"
        Me.RBspace.Size = New System.Drawing.Size(56, 17)
        Me.RBspace.TabIndex = 3
        Me.RBspace.Text = "Space"
        Me.RBspace.UseVisualStyleBackColor = True
        '
        'RBcomma
        '
        Me.RBcomma.AutoSize = True
        Me.RBcomma.Location = New System.Drawing.Point(105, 20)
        Me.RBcomma.Name = "RBcomma"
        Me.RBcomma.Size = New System.Drawing.Size(60, 17)
        Me.RBcomma.TabIndex = 2
        Me.RBcomma.Text = "Comma"
        Me.RBcomma.UseVisualStyleBackColor = True
        '
        'RBsemicolon
        '
        Me.RBsemicolon.AutoSize = True
        Me.RBsemicolon.Location = New System.Drawing.Point(13, 43)
        Me.RBsemicolon.Name = "RBsemicolon"
        Me.RBsemicolon.Size = New System.Drawing.Size(74, 17)
        Me.RBsemicolon.TabIndex = 1
        Me.RBsemicolon.Text = "Semicolon"
        Me.RBsemicolon.UseVisualStyleBackColor = True
        '
        'RBtab
        '
        Me.RBtab.AutoSize = True
        Me.RBtab.Checked = True
        Me.RBtab.Location = New System.Drawing.Point(13, 19)
        Me.RBtab.Name = "RBtab"
        Me.RBtab.Size = New System.Drawing.Size(44, 17)
        Me.RBtab.TabIndex = 0
        Me.RBtab.TabStop = True
        Me.RBtab.Text = "Tab"
        Me.RBtab.UseVisualStyleBackColor = True
        '
        'GradientNavigationButton3
        '
        Me.GradientNavigationButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GradientNavigationButton3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientNavigationButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientNavigationButton3.GradientLowColor = System.Drawing.Color.OliveDrab
        Me.GradientNavigationButton3.Location = New System.Drawing.Point(29, 88)
        Me.GradientNavigationButton3.Name = "GradientNavigationButton3"
        Me.GradientNavigationButton3.StayActiveAfterClick = False
        Me.GradientNavigationButton3.TabIndex = 48
        CType(Me.GradientNavigationButton3, Ascend.Windows.Forms.GradientCaption).Text = "Test Flat File Connection"
        CType(Me.GradientNavigationButton3, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CBflatfiletitles
        '
        Me.CBflatfiletitles.AutoSize = True
        Me.CBflatfiletitles.Checked = True
        Me.CBflatfiletitles.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBflatfiletitles.Location = New System.Drawing.Point(432, 19)
        Me.CBflatfiletitles.Name = "CBflatfiletitles"
        Me.CBflatfiletitles.Size = New System.Drawing.Size(15, 14)
        Me.CBflatfiletitles.TabIndex = 32
        Me.CBflatfiletitles.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(26, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(293, 13)
        Me.Label25.TabIndex = 31
        Me.Label25.Text = "Does the first line of the file contain titles / column headings?"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage3.Controls.Add(Me.GradientNavigationButton10)
        Me.TabPage3.Controls.Add(Me.GradientPanel3)
        Me.TabPage3.Controls.Add(Me.GBtableorsql)
        Me.TabPage3.Controls.Add(Me.GBcredentials)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.CMBdsn)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(842, 173)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TabPage3"
        '
        'GradientNavigationButton10
        '
        Me.GradientNavigationButton10.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton10.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GradientNavigationButton10.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientNavigationButton10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientNavigationButton10.ForeColor = System.Drawing.Color.White
        Me.GradientNavigationButton10.GradientLowColor = System.Drawing.Color.Blue
        Me.GradientNavigationButton10.Location = New System.Drawing.Point(3, 12)
        Me.GradientNavigationButton10.Name = "GradientNavigationButton10"
        Me.GradientNavigationButton10.Size = New System.Drawing.Size(29, 26)
        Me.GradientNavigationButton10.StayActiveAfterClick = False
        Me.GradientNavigationButton10.TabIndex = 51
        CType(Me.GradientNavigationButton10, Ascend.Windows.Forms.GradientCaption).Text = "?"
        CType(Me.GradientNavigationButton10, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientPanel3
        '
        Me.GradientPanel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GradientPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientPanel3.Controls.Add(Me.LBtablename)
        Me.GradientPanel3.GradientHighColor = System.Drawing.Color.YellowGreen
        Me.GradientPanel3.GradientLowColor = System.Drawing.Color.White
        Me.GradientPanel3.Location = New System.Drawing.Point(361, 16)
        Me.GradientPanel3.Name = "GradientPanel3"
        Me.GradientPanel3.Size = New System.Drawing.Size(475, 25)
        Me.GradientPanel3.TabIndex = 50
        '
        'LBtablename
        '
        Me.LBtablename.AutoSize = True
        Me.LBtablename.BackColor = System.Drawing.Color.Transparent
        Me.LBtablename.Location = New System.Drawing.Point(10, 8)
        Me.LBtablename.Name = "LBtablename"
        Me.LBtablename.Size = New System.Drawing.Size(39, 13)
        Me.LBtablename.TabIndex = 49
        Me.LBtablename.Text = "Label9"
        '
        'GBtableorsql
        '
        Me.GBtableorsql.Controls.Add(Me.Label26)
        Me.GBtableorsql.Controls.Add(Me.GNBselectodbcview)
        Me.GBtableorsql.Controls.Add(Me.GNBtestodbc)
        Me.GBtableorsql.Controls.Add(Me.GNBselecttable)
        Me.GBtableorsql.Controls.Add(Me.BTselectbefore)
        Me.GBtableorsql.Controls.Add(Me.Label6)
        Me.GBtableorsql.Location = New System.Drawing.Point(3, 105)
        Me.GBtableorsql.Name = "GBtableorsql"
        Me.GBtableorsql.Size = New System.Drawing.Size(833, 57)
        Me.GBtableorsql.TabIndex = 48
        Me.GBtableorsql.TabStop = False
        Me.GBtableorsql.Text = "Pick a table, or enter a SQL.  Test connection."
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(224, 25)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(35, 13)
        Me.Label26.TabIndex = 53
        Me.Label26.Text = "_OR_"
        '
        'GNBselectodbcview
        '
        Me.GNBselectodbcview.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBselectodbcview.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBselectodbcview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBselectodbcview.GradientLowColor = System.Drawing.Color.YellowGreen
        Me.GNBselectodbcview.Location = New System.Drawing.Point(277, 19)
        Me.GNBselectodbcview.Name = "GNBselectodbcview"
        Me.GNBselectodbcview.Size = New System.Drawing.Size(175, 26)
        Me.GNBselectodbcview.StayActiveAfterClick = False
        Me.GNBselectodbcview.TabIndex = 52
        CType(Me.GNBselectodbcview, Ascend.Windows.Forms.GradientCaption).Text = "Select View"
        CType(Me.GNBselectodbcview, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GNBtestodbc
        '
        Me.GNBtestodbc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBtestodbc.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBtestodbc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBtestodbc.GradientLowColor = System.Drawing.Color.OliveDrab
        Me.GNBtestodbc.Location = New System.Drawing.Point(662, 19)
        Me.GNBtestodbc.Name = "GNBtestodbc"
        Me.GNBtestodbc.StayActiveAfterClick = False
        Me.GNBtestodbc.TabIndex = 51
        CType(Me.GNBtestodbc, Ascend.Windows.Forms.GradientCaption).Text = "Test ODBC Connection"
        CType(Me.GNBtestodbc, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GNBselecttable
        '
        Me.GNBselecttable.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBselecttable.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBselecttable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBselecttable.GradientLowColor = System.Drawing.Color.YellowGreen
        Me.GNBselecttable.Location = New System.Drawing.Point(32, 19)
        Me.GNBselecttable.Name = "GNBselecttable"
        Me.GNBselecttable.Size = New System.Drawing.Size(175, 26)
        Me.GNBselecttable.StayActiveAfterClick = False
        Me.GNBselecttable.TabIndex = 50
        CType(Me.GNBselecttable, Ascend.Windows.Forms.GradientCaption).Text = "Select Table"
        CType(Me.GNBselecttable, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BTselectbefore
        '
        Me.BTselectbefore.BackColor = System.Drawing.Color.LightGray
        Me.BTselectbefore.Location = New System.Drawing.Point(609, 19)
        Me.BTselectbefore.Name = "BTselectbefore"
        Me.BTselectbefore.Size = New System.Drawing.Size(33, 23)
        Me.BTselectbefore.TabIndex = 35
        Me.BTselectbefore.Text = "..."
        Me.BTselectbefore.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(458, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(135, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "_OR_ enter your own SQL:"
        '
        'GBcredentials
        '
        Me.GBcredentials.Controls.Add(Me.TBpassword)
        Me.GBcredentials.Controls.Add(Me.Label15)
        Me.GBcredentials.Controls.Add(Me.TBuserid)
        Me.GBcredentials.Controls.Add(Me.Label14)
        Me.GBcredentials.Location = New System.Drawing.Point(3, 43)
        Me.GBcredentials.Name = "GBcredentials"
        Me.GBcredentials.Size = New System.Drawing.Size(833, 56)
        Me.GBcredentials.TabIndex = 47
        Me.GBcredentials.TabStop = False
        Me.GBcredentials.Text = "Credentials"
        Me.GBcredentials.Visible = False
        '
        'TBpassword
        '
        Me.TBpassword.Location = New System.Drawing.Point(445, 20)
        Me.TBpassword.Name = "TBpassword"
        Me.TBpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TBpassword.Size = New System.Drawing.Size(303, 20)
        Me.TBpassword.TabIndex = 50
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(368, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 13)
        Me.Label15.TabIndex = 49
        Me.Label15.Text = "Password:"
        '
        'TBuserid
        '
        Me.TBuserid.Location = New System.Drawing.Point(71, 23)
        Me.TBuserid.Name = "TBuserid"
        Me.TBuserid.Size = New System.Drawing.Size(271, 20)
        Me.TBuserid.TabIndex = 48
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(25, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 13)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "Userid:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(35, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 13)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "DSN:"
        '
        'CMBdsn
        '
        Me.CMBdsn.FormattingEnabled = True
        Me.CMBdsn.Location = New System.Drawing.Point(74, 16)
        Me.CMBdsn.Name = "CMBdsn"
        Me.CMBdsn.Size = New System.Drawing.Size(271, 21)
        Me.CMBdsn.TabIndex = 38
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage4.Controls.Add(Me.GNBhelp)
        Me.TabPage4.Controls.Add(Me.GradientPanel8)
        Me.TabPage4.Controls.Add(Me.GNBselectxml)
        Me.TabPage4.Controls.Add(Me.GBxmltest)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(842, 173)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "TabPage4"
        '
        'GNBhelp
        '
        Me.GNBhelp.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBhelp.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBhelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBhelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBhelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBhelp.ForeColor = System.Drawing.Color.White
        Me.GNBhelp.GradientLowColor = System.Drawing.Color.Blue
        Me.GNBhelp.Location = New System.Drawing.Point(3, 10)
        Me.GNBhelp.Name = "GNBhelp"
        Me.GNBhelp.Size = New System.Drawing.Size(29, 26)
        Me.GNBhelp.StayActiveAfterClick = False
        Me.GNBhelp.TabIndex = 49
        CType(Me.GNBhelp, Ascend.Windows.Forms.GradientCaption).Text = "?"
        CType(Me.GNBhelp, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientPanel8
        '
        Me.GradientPanel8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GradientPanel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientPanel8.Controls.Add(Me.LBxmlfile)
        Me.GradientPanel8.GradientHighColor = System.Drawing.Color.YellowGreen
        Me.GradientPanel8.GradientLowColor = System.Drawing.Color.White
        Me.GradientPanel8.Location = New System.Drawing.Point(218, 12)
        Me.GradientPanel8.Name = "GradientPanel8"
        Me.GradientPanel8.Size = New System.Drawing.Size(625, 25)
        Me.GradientPanel8.TabIndex = 57
        '
        'LBxmlfile
        '
        Me.LBxmlfile.AutoSize = True
        Me.LBxmlfile.BackColor = System.Drawing.Color.Transparent
        Me.LBxmlfile.Location = New System.Drawing.Point(5, 4)
        Me.LBxmlfile.Name = "LBxmlfile"
        Me.LBxmlfile.Size = New System.Drawing.Size(39, 13)
        Me.LBxmlfile.TabIndex = 19
        Me.LBxmlfile.Text = "Label2"
        Me.LBxmlfile.Visible = False
        '
        'GNBselectxml
        '
        Me.GNBselectxml.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBselectxml.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBselectxml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBselectxml.GradientLowColor = System.Drawing.Color.YellowGreen
        Me.GNBselectxml.Location = New System.Drawing.Point(35, 10)
        Me.GNBselectxml.Name = "GNBselectxml"
        Me.GNBselectxml.StayActiveAfterClick = False
        Me.GNBselectxml.TabIndex = 56
        CType(Me.GNBselectxml, Ascend.Windows.Forms.GradientCaption).Text = "Select a XML file"
        CType(Me.GNBselectxml, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GBxmltest
        '
        Me.GBxmltest.Controls.Add(Me.GNBtestxmlconnection)
        Me.GBxmltest.Location = New System.Drawing.Point(6, 42)
        Me.GBxmltest.Name = "GBxmltest"
        Me.GBxmltest.Size = New System.Drawing.Size(836, 120)
        Me.GBxmltest.TabIndex = 55
        Me.GBxmltest.TabStop = False
        Me.GBxmltest.Text = "Test Xml Connection"
        Me.GBxmltest.Visible = False
        '
        'GNBtestxmlconnection
        '
        Me.GNBtestxmlconnection.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBtestxmlconnection.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBtestxmlconnection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBtestxmlconnection.GradientLowColor = System.Drawing.Color.OliveDrab
        Me.GNBtestxmlconnection.Location = New System.Drawing.Point(29, 53)
        Me.GNBtestxmlconnection.Name = "GNBtestxmlconnection"
        Me.GNBtestxmlconnection.StayActiveAfterClick = False
        Me.GNBtestxmlconnection.TabIndex = 48
        CType(Me.GNBtestxmlconnection, Ascend.Windows.Forms.GradientCaption).Text = "Test XML Connection"
        CType(Me.GNBtestxmlconnection, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(842, 173)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GradientNavigationButton12)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(21, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(710, 140)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Instructions"
        '
        'GradientNavigationButton12
        '
        Me.GradientNavigationButton12.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton12.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GradientNavigationButton12.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientNavigationButton12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientNavigationButton12.ForeColor = System.Drawing.Color.White
        Me.GradientNavigationButton12.GradientLowColor = System.Drawing.Color.Blue
        Me.GradientNavigationButton12.Location = New System.Drawing.Point(563, 32)
        Me.GradientNavigationButton12.Name = "GradientNavigationButton12"
        Me.GradientNavigationButton12.Size = New System.Drawing.Size(29, 26)
        Me.GradientNavigationButton12.StayActiveAfterClick = False
        Me.GradientNavigationButton12.TabIndex = 51
        CType(Me.GradientNavigationButton12, Ascend.Windows.Forms.GradientCaption).Text = "?"
        CType(Me.GradientNavigationButton12, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(114, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(443, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "INSTRUCTIONS: Select an appropriate data source by clicking on one of the radio b" & _
    "uttons ."
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage6.Controls.Add(Me.GradientNavigationButton9)
        Me.TabPage6.Controls.Add(Me.GradientPanel5)
        Me.TabPage6.Controls.Add(Me.GroupBox5)
        Me.TabPage6.Controls.Add(Me.CBpgssl)
        Me.TabPage6.Controls.Add(Me.Label16)
        Me.TabPage6.Controls.Add(Me.TBport)
        Me.TabPage6.Controls.Add(Me.TBpgpassword)
        Me.TabPage6.Controls.Add(Me.TBdatabase)
        Me.TabPage6.Controls.Add(Me.TBusername)
        Me.TabPage6.Controls.Add(Me.Label10)
        Me.TabPage6.Controls.Add(Me.Label11)
        Me.TabPage6.Controls.Add(Me.Label12)
        Me.TabPage6.Controls.Add(Me.Label13)
        Me.TabPage6.Controls.Add(Me.CBssl)
        Me.TabPage6.Controls.Add(Me.Label5)
        Me.TabPage6.Controls.Add(Me.TBserver)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(842, 173)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "TabPage6"
        '
        'GradientNavigationButton9
        '
        Me.GradientNavigationButton9.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton9.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GradientNavigationButton9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientNavigationButton9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientNavigationButton9.ForeColor = System.Drawing.Color.White
        Me.GradientNavigationButton9.GradientLowColor = System.Drawing.Color.Blue
        Me.GradientNavigationButton9.Location = New System.Drawing.Point(3, 8)
        Me.GradientNavigationButton9.Name = "GradientNavigationButton9"
        Me.GradientNavigationButton9.Size = New System.Drawing.Size(29, 26)
        Me.GradientNavigationButton9.StayActiveAfterClick = False
        Me.GradientNavigationButton9.TabIndex = 56
        CType(Me.GradientNavigationButton9, Ascend.Windows.Forms.GradientCaption).Text = "?"
        CType(Me.GradientNavigationButton9, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientPanel5
        '
        Me.GradientPanel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GradientPanel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientPanel5.Controls.Add(Me.LBpgtablename)
        Me.GradientPanel5.GradientHighColor = System.Drawing.Color.YellowGreen
        Me.GradientPanel5.GradientLowColor = System.Drawing.Color.White
        Me.GradientPanel5.Location = New System.Drawing.Point(35, 9)
        Me.GradientPanel5.Name = "GradientPanel5"
        Me.GradientPanel5.Size = New System.Drawing.Size(797, 25)
        Me.GradientPanel5.TabIndex = 55
        '
        'LBpgtablename
        '
        Me.LBpgtablename.AutoSize = True
        Me.LBpgtablename.BackColor = System.Drawing.Color.Transparent
        Me.LBpgtablename.Location = New System.Drawing.Point(10, 8)
        Me.LBpgtablename.Name = "LBpgtablename"
        Me.LBpgtablename.Size = New System.Drawing.Size(39, 13)
        Me.LBpgtablename.TabIndex = 49
        Me.LBpgtablename.Text = "Label9"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.LBor)
        Me.GroupBox5.Controls.Add(Me.GNBpgselectview)
        Me.GroupBox5.Controls.Add(Me.GradientNavigationButton2)
        Me.GroupBox5.Controls.Add(Me.Button1)
        Me.GroupBox5.Controls.Add(Me.GNBtestpostgresconnection)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 117)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(833, 51)
        Me.GroupBox5.TabIndex = 54
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Pick a table, or enter a SQL.  Test connection."
        '
        'LBor
        '
        Me.LBor.AutoSize = True
        Me.LBor.Location = New System.Drawing.Point(212, 25)
        Me.LBor.Name = "LBor"
        Me.LBor.Size = New System.Drawing.Size(35, 13)
        Me.LBor.TabIndex = 57
        Me.LBor.Text = "_OR_"
        '
        'GNBpgselectview
        '
        Me.GNBpgselectview.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBpgselectview.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBpgselectview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBpgselectview.GradientLowColor = System.Drawing.Color.YellowGreen
        Me.GNBpgselectview.Location = New System.Drawing.Point(266, 18)
        Me.GNBpgselectview.Name = "GNBpgselectview"
        Me.GNBpgselectview.Size = New System.Drawing.Size(175, 26)
        Me.GNBpgselectview.StayActiveAfterClick = False
        Me.GNBpgselectview.TabIndex = 56
        CType(Me.GNBpgselectview, Ascend.Windows.Forms.GradientCaption).Text = "Select View"
        CType(Me.GNBpgselectview, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientNavigationButton2
        '
        Me.GradientNavigationButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GradientNavigationButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientNavigationButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientNavigationButton2.GradientLowColor = System.Drawing.Color.YellowGreen
        Me.GradientNavigationButton2.Location = New System.Drawing.Point(29, 18)
        Me.GradientNavigationButton2.Name = "GradientNavigationButton2"
        Me.GradientNavigationButton2.Size = New System.Drawing.Size(175, 26)
        Me.GradientNavigationButton2.StayActiveAfterClick = False
        Me.GradientNavigationButton2.TabIndex = 50
        CType(Me.GradientNavigationButton2, Ascend.Windows.Forms.GradientCaption).Text = "Select Table"
        CType(Me.GradientNavigationButton2, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.LightGray
        Me.Button1.Location = New System.Drawing.Point(598, 21)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(33, 23)
        Me.Button1.TabIndex = 35
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = False
        '
        'GNBtestpostgresconnection
        '
        Me.GNBtestpostgresconnection.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBtestpostgresconnection.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBtestpostgresconnection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBtestpostgresconnection.GradientLowColor = System.Drawing.Color.OliveDrab
        Me.GNBtestpostgresconnection.Location = New System.Drawing.Point(650, 19)
        Me.GNBtestpostgresconnection.Name = "GNBtestpostgresconnection"
        Me.GNBtestpostgresconnection.Size = New System.Drawing.Size(176, 26)
        Me.GNBtestpostgresconnection.StayActiveAfterClick = False
        Me.GNBtestpostgresconnection.TabIndex = 52
        CType(Me.GNBtestpostgresconnection, Ascend.Windows.Forms.GradientCaption).Text = "Test POSTGRES Connection"
        CType(Me.GNBtestpostgresconnection, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(447, 26)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(135, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "_OR_ enter your own SQL:"
        '
        'CBpgssl
        '
        Me.CBpgssl.AutoSize = True
        Me.CBpgssl.Location = New System.Drawing.Point(580, 43)
        Me.CBpgssl.Name = "CBpgssl"
        Me.CBpgssl.Size = New System.Drawing.Size(124, 17)
        Me.CBpgssl.TabIndex = 53
        Me.CBpgssl.Text = "Use SSL connection"
        Me.CBpgssl.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(256, 98)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(583, 13)
        Me.Label16.TabIndex = 26
        Me.Label16.Text = "Note: This connection uses an ODBC driver. Please install Postgres ODBC driver fi" & _
    "rst, it is included in the installation folder." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'TBport
        '
        Me.TBport.Location = New System.Drawing.Point(79, 91)
        Me.TBport.Name = "TBport"
        Me.TBport.Size = New System.Drawing.Size(174, 20)
        Me.TBport.TabIndex = 25
        '
        'TBpgpassword
        '
        Me.TBpgpassword.Location = New System.Drawing.Point(360, 69)
        Me.TBpgpassword.Name = "TBpgpassword"
        Me.TBpgpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TBpgpassword.Size = New System.Drawing.Size(174, 20)
        Me.TBpgpassword.TabIndex = 23
        '
        'TBdatabase
        '
        Me.TBdatabase.Location = New System.Drawing.Point(79, 65)
        Me.TBdatabase.Name = "TBdatabase"
        Me.TBdatabase.Size = New System.Drawing.Size(174, 20)
        Me.TBdatabase.TabIndex = 24
        '
        'TBusername
        '
        Me.TBusername.Location = New System.Drawing.Point(360, 40)
        Me.TBusername.Name = "TBusername"
        Me.TBusername.Size = New System.Drawing.Size(174, 20)
        Me.TBusername.TabIndex = 22
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(17, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Database:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(285, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Password:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(39, 98)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 13)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "Port:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(283, 44)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 13)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Username:"
        '
        'CBssl
        '
        Me.CBssl.AutoSize = True
        Me.CBssl.Location = New System.Drawing.Point(79, 195)
        Me.CBssl.Name = "CBssl"
        Me.CBssl.Size = New System.Drawing.Size(124, 17)
        Me.CBssl.TabIndex = 19
        Me.CBssl.Text = "Use SSL connection"
        Me.CBssl.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(32, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Server:"
        '
        'TBserver
        '
        Me.TBserver.Location = New System.Drawing.Point(79, 40)
        Me.TBserver.Name = "TBserver"
        Me.TBserver.Size = New System.Drawing.Size(174, 20)
        Me.TBserver.TabIndex = 15
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage7.Controls.Add(Me.CMBdatabasenames)
        Me.TabPage7.Controls.Add(Me.GBmssecurity)
        Me.TabPage7.Controls.Add(Me.CBintegrated)
        Me.TabPage7.Controls.Add(Me.GradientNavigationButton11)
        Me.TabPage7.Controls.Add(Me.GradientPanel6)
        Me.TabPage7.Controls.Add(Me.GroupBox6)
        Me.TabPage7.Controls.Add(Me.Label20)
        Me.TabPage7.Controls.Add(Me.Label23)
        Me.TabPage7.Controls.Add(Me.TBssserver)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(842, 173)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "TabPage7"
        '
        'CMBdatabasenames
        '
        Me.CMBdatabasenames.FormattingEnabled = True
        Me.CMBdatabasenames.Location = New System.Drawing.Point(146, 81)
        Me.CMBdatabasenames.Name = "CMBdatabasenames"
        Me.CMBdatabasenames.Size = New System.Drawing.Size(240, 21)
        Me.CMBdatabasenames.TabIndex = 69
        '
        'GBmssecurity
        '
        Me.GBmssecurity.Controls.Add(Me.Label22)
        Me.GBmssecurity.Controls.Add(Me.Label21)
        Me.GBmssecurity.Controls.Add(Me.TBsspassword)
        Me.GBmssecurity.Controls.Add(Me.TBssusername)
        Me.GBmssecurity.Location = New System.Drawing.Point(517, 38)
        Me.GBmssecurity.Name = "GBmssecurity"
        Me.GBmssecurity.Size = New System.Drawing.Size(315, 71)
        Me.GBmssecurity.TabIndex = 68
        Me.GBmssecurity.TabStop = False
        Me.GBmssecurity.Text = "Sql Server Authentication (user id and password)"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(14, 26)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(58, 13)
        Me.Label22.TabIndex = 59
        Me.Label22.Text = "Username:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(16, 51)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(56, 13)
        Me.Label21.TabIndex = 60
        Me.Label21.Text = "Password:"
        '
        'TBsspassword
        '
        Me.TBsspassword.Location = New System.Drawing.Point(105, 44)
        Me.TBsspassword.Name = "TBsspassword"
        Me.TBsspassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TBsspassword.Size = New System.Drawing.Size(174, 20)
        Me.TBsspassword.TabIndex = 62
        '
        'TBssusername
        '
        Me.TBssusername.Location = New System.Drawing.Point(105, 19)
        Me.TBssusername.Name = "TBssusername"
        Me.TBssusername.Size = New System.Drawing.Size(174, 20)
        Me.TBssusername.TabIndex = 61
        '
        'CBintegrated
        '
        Me.CBintegrated.AutoSize = True
        Me.CBintegrated.Location = New System.Drawing.Point(392, 58)
        Me.CBintegrated.Name = "CBintegrated"
        Me.CBintegrated.Size = New System.Drawing.Size(119, 17)
        Me.CBintegrated.TabIndex = 67
        Me.CBintegrated.Text = "Integrated (Trusted)"
        Me.CBintegrated.UseVisualStyleBackColor = True
        '
        'GradientNavigationButton11
        '
        Me.GradientNavigationButton11.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton11.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GradientNavigationButton11.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientNavigationButton11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientNavigationButton11.ForeColor = System.Drawing.Color.White
        Me.GradientNavigationButton11.GradientLowColor = System.Drawing.Color.Blue
        Me.GradientNavigationButton11.Location = New System.Drawing.Point(3, 6)
        Me.GradientNavigationButton11.Name = "GradientNavigationButton11"
        Me.GradientNavigationButton11.Size = New System.Drawing.Size(29, 26)
        Me.GradientNavigationButton11.StayActiveAfterClick = False
        Me.GradientNavigationButton11.TabIndex = 66
        CType(Me.GradientNavigationButton11, Ascend.Windows.Forms.GradientCaption).Text = "?"
        CType(Me.GradientNavigationButton11, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientPanel6
        '
        Me.GradientPanel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GradientPanel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientPanel6.Controls.Add(Me.LBsstablename)
        Me.GradientPanel6.GradientHighColor = System.Drawing.Color.YellowGreen
        Me.GradientPanel6.GradientLowColor = System.Drawing.Color.White
        Me.GradientPanel6.Location = New System.Drawing.Point(37, 7)
        Me.GradientPanel6.Name = "GradientPanel6"
        Me.GradientPanel6.Size = New System.Drawing.Size(797, 25)
        Me.GradientPanel6.TabIndex = 65
        '
        'LBsstablename
        '
        Me.LBsstablename.AutoSize = True
        Me.LBsstablename.BackColor = System.Drawing.Color.Transparent
        Me.LBsstablename.Location = New System.Drawing.Point(10, 8)
        Me.LBsstablename.Name = "LBsstablename"
        Me.LBsstablename.Size = New System.Drawing.Size(39, 13)
        Me.LBsstablename.TabIndex = 49
        Me.LBsstablename.Text = "Label9"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.GNBselectview)
        Me.GroupBox6.Controls.Add(Me.GNBssselecttable)
        Me.GroupBox6.Controls.Add(Me.BTsssql)
        Me.GroupBox6.Controls.Add(Me.GNBsstestconnection)
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 116)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(833, 51)
        Me.GroupBox6.TabIndex = 64
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Pick a table, or enter a SQL.  Test connection."
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(207, 27)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(35, 13)
        Me.Label24.TabIndex = 54
        Me.Label24.Text = "_OR_"
        '
        'GNBselectview
        '
        Me.GNBselectview.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBselectview.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBselectview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBselectview.GradientLowColor = System.Drawing.Color.YellowGreen
        Me.GNBselectview.Location = New System.Drawing.Point(246, 18)
        Me.GNBselectview.Name = "GNBselectview"
        Me.GNBselectview.Size = New System.Drawing.Size(175, 26)
        Me.GNBselectview.StayActiveAfterClick = False
        Me.GNBselectview.TabIndex = 53
        CType(Me.GNBselectview, Ascend.Windows.Forms.GradientCaption).Text = "Select View"
        CType(Me.GNBselectview, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GNBssselecttable
        '
        Me.GNBssselecttable.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBssselecttable.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBssselecttable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBssselecttable.GradientLowColor = System.Drawing.Color.YellowGreen
        Me.GNBssselecttable.Location = New System.Drawing.Point(29, 18)
        Me.GNBssselecttable.Name = "GNBssselecttable"
        Me.GNBssselecttable.Size = New System.Drawing.Size(175, 26)
        Me.GNBssselecttable.StayActiveAfterClick = False
        Me.GNBssselecttable.TabIndex = 50
        CType(Me.GNBssselecttable, Ascend.Windows.Forms.GradientCaption).Text = "Select Table"
        CType(Me.GNBssselecttable, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BTsssql
        '
        Me.BTsssql.BackColor = System.Drawing.Color.LightGray
        Me.BTsssql.Location = New System.Drawing.Point(568, 22)
        Me.BTsssql.Name = "BTsssql"
        Me.BTsssql.Size = New System.Drawing.Size(33, 23)
        Me.BTsssql.TabIndex = 35
        Me.BTsssql.Text = "..."
        Me.BTsssql.UseVisualStyleBackColor = False
        '
        'GNBsstestconnection
        '
        Me.GNBsstestconnection.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBsstestconnection.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBsstestconnection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBsstestconnection.GradientLowColor = System.Drawing.Color.OliveDrab
        Me.GNBsstestconnection.Location = New System.Drawing.Point(650, 19)
        Me.GNBsstestconnection.Name = "GNBsstestconnection"
        Me.GNBsstestconnection.Size = New System.Drawing.Size(176, 26)
        Me.GNBsstestconnection.StayActiveAfterClick = False
        Me.GNBsstestconnection.TabIndex = 52
        CType(Me.GNBsstestconnection, Ascend.Windows.Forms.GradientCaption).Text = "Test SQL Server Connection"
        CType(Me.GNBsstestconnection, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(427, 27)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(135, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "_OR_ enter your own SQL:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(34, 85)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 13)
        Me.Label20.TabIndex = 58
        Me.Label20.Text = "Database:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(32, 59)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(106, 13)
        Me.Label23.TabIndex = 57
        Me.Label23.Text = "Server (data source):"
        '
        'TBssserver
        '
        Me.TBssserver.Location = New System.Drawing.Point(146, 56)
        Me.TBssserver.Name = "TBssserver"
        Me.TBssserver.Size = New System.Drawing.Size(240, 20)
        Me.TBssserver.TabIndex = 56
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage8.Controls.Add(Me.GradientPanel10)
        Me.TabPage8.Controls.Add(Me.CBaccess_passwordprotected)
        Me.TabPage8.Controls.Add(Me.GNBselectaccessdatabase)
        Me.TabPage8.Controls.Add(Me.GBaccesstableorsql)
        Me.TabPage8.Controls.Add(Me.GNBaccesshelp)
        Me.TabPage8.Controls.Add(Me.GradientPanel9)
        Me.TabPage8.Controls.Add(Me.GBaccess_credentials)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(842, 173)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "TabPage8"
        '
        'GradientPanel10
        '
        Me.GradientPanel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GradientPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientPanel10.Controls.Add(Me.LBaccesstablename)
        Me.GradientPanel10.GradientHighColor = System.Drawing.Color.YellowGreen
        Me.GradientPanel10.GradientLowColor = System.Drawing.Color.White
        Me.GradientPanel10.Location = New System.Drawing.Point(351, 75)
        Me.GradientPanel10.Name = "GradientPanel10"
        Me.GradientPanel10.Size = New System.Drawing.Size(488, 25)
        Me.GradientPanel10.TabIndex = 59
        '
        'LBaccesstablename
        '
        Me.LBaccesstablename.AutoSize = True
        Me.LBaccesstablename.BackColor = System.Drawing.Color.Transparent
        Me.LBaccesstablename.Location = New System.Drawing.Point(10, 8)
        Me.LBaccesstablename.Name = "LBaccesstablename"
        Me.LBaccesstablename.Size = New System.Drawing.Size(149, 13)
        Me.LBaccesstablename.TabIndex = 49
        Me.LBaccesstablename.Text = "Microsoft Access Table Name"
        '
        'CBaccess_passwordprotected
        '
        Me.CBaccess_passwordprotected.AutoSize = True
        Me.CBaccess_passwordprotected.Location = New System.Drawing.Point(218, 14)
        Me.CBaccess_passwordprotected.Name = "CBaccess_passwordprotected"
        Me.CBaccess_passwordprotected.Size = New System.Drawing.Size(127, 17)
        Me.CBaccess_passwordprotected.TabIndex = 58
        Me.CBaccess_passwordprotected.Text = "Password Protected?"
        Me.CBaccess_passwordprotected.UseVisualStyleBackColor = True
        '
        'GNBselectaccessdatabase
        '
        Me.GNBselectaccessdatabase.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBselectaccessdatabase.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBselectaccessdatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBselectaccessdatabase.GradientLowColor = System.Drawing.Color.YellowGreen
        Me.GNBselectaccessdatabase.Location = New System.Drawing.Point(41, 12)
        Me.GNBselectaccessdatabase.Name = "GNBselectaccessdatabase"
        Me.GNBselectaccessdatabase.StayActiveAfterClick = False
        Me.GNBselectaccessdatabase.TabIndex = 57
        CType(Me.GNBselectaccessdatabase, Ascend.Windows.Forms.GradientCaption).Text = "Select Access db"
        CType(Me.GNBselectaccessdatabase, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GBaccesstableorsql
        '
        Me.GBaccesstableorsql.Controls.Add(Me.Label27)
        Me.GBaccesstableorsql.Controls.Add(Me.GNBselectaccessview)
        Me.GBaccesstableorsql.Controls.Add(Me.GradientNavigationButton15)
        Me.GBaccesstableorsql.Controls.Add(Me.GradientNavigationButton16)
        Me.GBaccesstableorsql.Controls.Add(Me.BTaccesssql)
        Me.GBaccesstableorsql.Controls.Add(Me.Label30)
        Me.GBaccesstableorsql.Location = New System.Drawing.Point(9, 113)
        Me.GBaccesstableorsql.Name = "GBaccesstableorsql"
        Me.GBaccesstableorsql.Size = New System.Drawing.Size(833, 57)
        Me.GBaccesstableorsql.TabIndex = 56
        Me.GBaccesstableorsql.TabStop = False
        Me.GBaccesstableorsql.Text = "Pick a table, or enter a SQL.  Test connection."
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(224, 25)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(35, 13)
        Me.Label27.TabIndex = 53
        Me.Label27.Text = "_OR_"
        '
        'GNBselectaccessview
        '
        Me.GNBselectaccessview.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBselectaccessview.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBselectaccessview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBselectaccessview.GradientLowColor = System.Drawing.Color.YellowGreen
        Me.GNBselectaccessview.Location = New System.Drawing.Point(277, 19)
        Me.GNBselectaccessview.Name = "GNBselectaccessview"
        Me.GNBselectaccessview.Size = New System.Drawing.Size(175, 26)
        Me.GNBselectaccessview.StayActiveAfterClick = False
        Me.GNBselectaccessview.TabIndex = 52
        CType(Me.GNBselectaccessview, Ascend.Windows.Forms.GradientCaption).Text = "Select View"
        CType(Me.GNBselectaccessview, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientNavigationButton15
        '
        Me.GradientNavigationButton15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GradientNavigationButton15.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientNavigationButton15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientNavigationButton15.GradientLowColor = System.Drawing.Color.OliveDrab
        Me.GradientNavigationButton15.Location = New System.Drawing.Point(662, 19)
        Me.GradientNavigationButton15.Name = "GradientNavigationButton15"
        Me.GradientNavigationButton15.StayActiveAfterClick = False
        Me.GradientNavigationButton15.TabIndex = 51
        CType(Me.GradientNavigationButton15, Ascend.Windows.Forms.GradientCaption).Text = "Test Access Connection"
        CType(Me.GradientNavigationButton15, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientNavigationButton16
        '
        Me.GradientNavigationButton16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GradientNavigationButton16.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientNavigationButton16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientNavigationButton16.GradientLowColor = System.Drawing.Color.YellowGreen
        Me.GradientNavigationButton16.Location = New System.Drawing.Point(32, 19)
        Me.GradientNavigationButton16.Name = "GradientNavigationButton16"
        Me.GradientNavigationButton16.Size = New System.Drawing.Size(175, 26)
        Me.GradientNavigationButton16.StayActiveAfterClick = False
        Me.GradientNavigationButton16.TabIndex = 50
        CType(Me.GradientNavigationButton16, Ascend.Windows.Forms.GradientCaption).Text = "Select Table"
        CType(Me.GradientNavigationButton16, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BTaccesssql
        '
        Me.BTaccesssql.BackColor = System.Drawing.Color.LightGray
        Me.BTaccesssql.Location = New System.Drawing.Point(609, 19)
        Me.BTaccesssql.Name = "BTaccesssql"
        Me.BTaccesssql.Size = New System.Drawing.Size(33, 23)
        Me.BTaccesssql.TabIndex = 35
        Me.BTaccesssql.Text = "..."
        Me.BTaccesssql.UseVisualStyleBackColor = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(458, 25)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(135, 13)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "_OR_ enter your own SQL:"
        '
        'GNBaccesshelp
        '
        Me.GNBaccesshelp.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBaccesshelp.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBaccesshelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBaccesshelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBaccesshelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBaccesshelp.ForeColor = System.Drawing.Color.White
        Me.GNBaccesshelp.GradientLowColor = System.Drawing.Color.Blue
        Me.GNBaccesshelp.Location = New System.Drawing.Point(3, 12)
        Me.GNBaccesshelp.Name = "GNBaccesshelp"
        Me.GNBaccesshelp.Size = New System.Drawing.Size(29, 26)
        Me.GNBaccesshelp.StayActiveAfterClick = False
        Me.GNBaccesshelp.TabIndex = 55
        CType(Me.GNBaccesshelp, Ascend.Windows.Forms.GradientCaption).Text = "?"
        CType(Me.GNBaccesshelp, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientPanel9
        '
        Me.GradientPanel9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GradientPanel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientPanel9.Controls.Add(Me.LBaccess)
        Me.GradientPanel9.GradientHighColor = System.Drawing.Color.YellowGreen
        Me.GradientPanel9.GradientLowColor = System.Drawing.Color.White
        Me.GradientPanel9.Location = New System.Drawing.Point(351, 12)
        Me.GradientPanel9.Name = "GradientPanel9"
        Me.GradientPanel9.Size = New System.Drawing.Size(488, 25)
        Me.GradientPanel9.TabIndex = 54
        '
        'LBaccess
        '
        Me.LBaccess.AutoSize = True
        Me.LBaccess.BackColor = System.Drawing.Color.Transparent
        Me.LBaccess.Location = New System.Drawing.Point(10, 8)
        Me.LBaccess.Name = "LBaccess"
        Me.LBaccess.Size = New System.Drawing.Size(137, 13)
        Me.LBaccess.TabIndex = 49
        Me.LBaccess.Text = "Microsoft Access Database"
        '
        'GBaccess_credentials
        '
        Me.GBaccess_credentials.Controls.Add(Me.TBaccess_password)
        Me.GBaccess_credentials.Controls.Add(Me.Label28)
        Me.GBaccess_credentials.Location = New System.Drawing.Point(9, 51)
        Me.GBaccess_credentials.Name = "GBaccess_credentials"
        Me.GBaccess_credentials.Size = New System.Drawing.Size(336, 56)
        Me.GBaccess_credentials.TabIndex = 53
        Me.GBaccess_credentials.TabStop = False
        Me.GBaccess_credentials.Text = "Credentials"
        Me.GBaccess_credentials.Visible = False
        '
        'TBaccess_password
        '
        Me.TBaccess_password.Location = New System.Drawing.Point(93, 25)
        Me.TBaccess_password.Name = "TBaccess_password"
        Me.TBaccess_password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TBaccess_password.Size = New System.Drawing.Size(232, 20)
        Me.TBaccess_password.TabIndex = 50
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(29, 27)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(56, 13)
        Me.Label28.TabIndex = 49
        Me.Label28.Text = "Password:"
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage9.Controls.Add(Me.GBaclparameters)
        Me.TabPage9.Controls.Add(Me.GradientNavigationButton14)
        Me.TabPage9.Controls.Add(Me.GNBaclpanel)
        Me.TabPage9.Controls.Add(Me.GNBaclselectdictionary)
        Me.TabPage9.Controls.Add(Me.LLacl)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(842, 173)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "TabPage9"
        '
        'GBaclparameters
        '
        Me.GBaclparameters.Controls.Add(Me.GradientPanel11)
        Me.GBaclparameters.Controls.Add(Me.GNBaclselectfilename)
        Me.GBaclparameters.Controls.Add(Me.GNBacltest)
        Me.GBaclparameters.Location = New System.Drawing.Point(9, 57)
        Me.GBaclparameters.Name = "GBaclparameters"
        Me.GBaclparameters.Size = New System.Drawing.Size(836, 113)
        Me.GBaclparameters.TabIndex = 59
        Me.GBaclparameters.TabStop = False
        Me.GBaclparameters.Text = "ACL table prameters"
        Me.GBaclparameters.Visible = False
        '
        'GradientPanel11
        '
        Me.GradientPanel11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GradientPanel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientPanel11.Controls.Add(Me.LBaclfilename)
        Me.GradientPanel11.GradientHighColor = System.Drawing.Color.YellowGreen
        Me.GradientPanel11.GradientLowColor = System.Drawing.Color.White
        Me.GradientPanel11.Location = New System.Drawing.Point(215, 29)
        Me.GradientPanel11.Name = "GradientPanel11"
        Me.GradientPanel11.Size = New System.Drawing.Size(608, 25)
        Me.GradientPanel11.TabIndex = 60
        '
        'LBaclfilename
        '
        Me.LBaclfilename.AutoSize = True
        Me.LBaclfilename.BackColor = System.Drawing.Color.Transparent
        Me.LBaclfilename.Location = New System.Drawing.Point(5, 4)
        Me.LBaclfilename.Name = "LBaclfilename"
        Me.LBaclfilename.Size = New System.Drawing.Size(66, 13)
        Me.LBaclfilename.TabIndex = 19
        Me.LBaclfilename.Text = "acl file name"
        '
        'GNBaclselectfilename
        '
        Me.GNBaclselectfilename.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBaclselectfilename.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBaclselectfilename.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBaclselectfilename.GradientLowColor = System.Drawing.Color.YellowGreen
        Me.GNBaclselectfilename.Location = New System.Drawing.Point(36, 27)
        Me.GNBaclselectfilename.Name = "GNBaclselectfilename"
        Me.GNBaclselectfilename.StayActiveAfterClick = False
        Me.GNBaclselectfilename.TabIndex = 59
        CType(Me.GNBaclselectfilename, Ascend.Windows.Forms.GradientCaption).Text = "Select an ACL .FIL "
        CType(Me.GNBaclselectfilename, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GNBacltest
        '
        Me.GNBacltest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBacltest.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBacltest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBacltest.GradientLowColor = System.Drawing.Color.OliveDrab
        Me.GNBacltest.Location = New System.Drawing.Point(36, 81)
        Me.GNBacltest.Name = "GNBacltest"
        Me.GNBacltest.StayActiveAfterClick = False
        Me.GNBacltest.TabIndex = 48
        CType(Me.GNBacltest, Ascend.Windows.Forms.GradientCaption).Text = "Test ACL connection"
        CType(Me.GNBacltest, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientNavigationButton14
        '
        Me.GradientNavigationButton14.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton14.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GradientNavigationButton14.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientNavigationButton14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientNavigationButton14.ForeColor = System.Drawing.Color.White
        Me.GradientNavigationButton14.GradientLowColor = System.Drawing.Color.Blue
        Me.GradientNavigationButton14.Location = New System.Drawing.Point(10, 25)
        Me.GradientNavigationButton14.Name = "GradientNavigationButton14"
        Me.GradientNavigationButton14.Size = New System.Drawing.Size(29, 26)
        Me.GradientNavigationButton14.StayActiveAfterClick = False
        Me.GradientNavigationButton14.TabIndex = 58
        CType(Me.GradientNavigationButton14, Ascend.Windows.Forms.GradientCaption).Text = "?"
        CType(Me.GradientNavigationButton14, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GNBaclpanel
        '
        Me.GNBaclpanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GNBaclpanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBaclpanel.Controls.Add(Me.LBacldictionaryfilename)
        Me.GNBaclpanel.GradientHighColor = System.Drawing.Color.YellowGreen
        Me.GNBaclpanel.GradientLowColor = System.Drawing.Color.White
        Me.GNBaclpanel.Location = New System.Drawing.Point(224, 25)
        Me.GNBaclpanel.Name = "GNBaclpanel"
        Me.GNBaclpanel.Size = New System.Drawing.Size(608, 25)
        Me.GNBaclpanel.TabIndex = 57
        '
        'LBacldictionaryfilename
        '
        Me.LBacldictionaryfilename.AutoSize = True
        Me.LBacldictionaryfilename.BackColor = System.Drawing.Color.Transparent
        Me.LBacldictionaryfilename.Location = New System.Drawing.Point(5, 4)
        Me.LBacldictionaryfilename.Name = "LBacldictionaryfilename"
        Me.LBacldictionaryfilename.Size = New System.Drawing.Size(0, 13)
        Me.LBacldictionaryfilename.TabIndex = 19
        '
        'GNBaclselectdictionary
        '
        Me.GNBaclselectdictionary.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBaclselectdictionary.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBaclselectdictionary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBaclselectdictionary.GradientLowColor = System.Drawing.Color.YellowGreen
        Me.GNBaclselectdictionary.Location = New System.Drawing.Point(45, 25)
        Me.GNBaclselectdictionary.Name = "GNBaclselectdictionary"
        Me.GNBaclselectdictionary.StayActiveAfterClick = False
        Me.GNBaclselectdictionary.TabIndex = 56
        CType(Me.GNBaclselectdictionary, Ascend.Windows.Forms.GradientCaption).Text = "Select an ACL profile"
        CType(Me.GNBaclselectdictionary, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LLacl
        '
        Me.LLacl.AutoSize = True
        Me.LLacl.Location = New System.Drawing.Point(728, 9)
        Me.LLacl.Name = "LLacl"
        Me.LLacl.Size = New System.Drawing.Size(102, 13)
        Me.LLacl.TabIndex = 0
        Me.LLacl.TabStop = True
        Me.LLacl.Text = "http://www.acl.com"
        '
        'GBtwo
        '
        Me.GBtwo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GBtwo.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TableLayoutPanel1.SetColumnSpan(Me.GBtwo, 3)
        Me.GBtwo.Controls.Add(Me.GradientNavigationButton1)
        Me.GBtwo.Controls.Add(Me.GNBselectcolumns)
        Me.GBtwo.Controls.Add(Me.GradientPanel2)
        Me.GBtwo.Location = New System.Drawing.Point(3, 284)
        Me.GBtwo.Name = "GBtwo"
        Me.GBtwo.Padding = New System.Windows.Forms.Padding(1)
        Me.GBtwo.Size = New System.Drawing.Size(863, 57)
        Me.GBtwo.TabIndex = 70
        Me.GBtwo.TabStop = False
        Me.GBtwo.Text = "STEP 2: Select columns for comparison and any matching values"
        Me.GBtwo.Visible = False
        '
        'GradientNavigationButton1
        '
        Me.GradientNavigationButton1.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton1.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientNavigationButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientNavigationButton1.ForeColor = System.Drawing.Color.White
        Me.GradientNavigationButton1.GradientLowColor = System.Drawing.Color.Blue
        Me.GradientNavigationButton1.Location = New System.Drawing.Point(15, 21)
        Me.GradientNavigationButton1.Name = "GradientNavigationButton1"
        Me.GradientNavigationButton1.Size = New System.Drawing.Size(29, 26)
        Me.GradientNavigationButton1.StayActiveAfterClick = False
        Me.GradientNavigationButton1.TabIndex = 50
        CType(Me.GradientNavigationButton1, Ascend.Windows.Forms.GradientCaption).Text = "?"
        CType(Me.GradientNavigationButton1, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GNBselectcolumns
        '
        Me.GNBselectcolumns.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBselectcolumns.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBselectcolumns.Location = New System.Drawing.Point(47, 21)
        Me.GNBselectcolumns.Name = "GNBselectcolumns"
        Me.GNBselectcolumns.Size = New System.Drawing.Size(175, 26)
        Me.GNBselectcolumns.StayActiveAfterClick = False
        Me.GNBselectcolumns.TabIndex = 49
        CType(Me.GNBselectcolumns, Ascend.Windows.Forms.GradientCaption).Text = "Select Columns"
        CType(Me.GNBselectcolumns, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientPanel2
        '
        Me.GradientPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientPanel2.Controls.Add(Me.LBselectedcolumns)
        Me.GradientPanel2.GradientHighColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.GradientPanel2.GradientLowColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.GradientPanel2.Location = New System.Drawing.Point(223, 21)
        Me.GradientPanel2.Name = "GradientPanel2"
        Me.GradientPanel2.Size = New System.Drawing.Size(636, 26)
        Me.GradientPanel2.TabIndex = 40
        '
        'LBselectedcolumns
        '
        Me.LBselectedcolumns.AutoSize = True
        Me.LBselectedcolumns.Location = New System.Drawing.Point(3, 7)
        Me.LBselectedcolumns.Name = "LBselectedcolumns"
        Me.LBselectedcolumns.Size = New System.Drawing.Size(47, 13)
        Me.LBselectedcolumns.TabIndex = 39
        Me.LBselectedcolumns.Text = "Columns"
        '
        'GBthree
        '
        Me.GBthree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GBthree.AutoSize = True
        Me.GBthree.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GBthree.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TableLayoutPanel1.SetColumnSpan(Me.GBthree, 3)
        Me.GBthree.Controls.Add(Me.GroupBox2)
        Me.GBthree.Controls.Add(Me.GNBWarning)
        Me.GBthree.Controls.Add(Me.GNBminus10)
        Me.GBthree.Controls.Add(Me.GNBplusten)
        Me.GBthree.Controls.Add(Me.GradientNavigationButton4)
        Me.GBthree.Controls.Add(Me.GNBadvancedoptions)
        Me.GBthree.Controls.Add(Me.TBvalue)
        Me.GBthree.Controls.Add(Me.Label4)
        Me.GBthree.Controls.Add(Me.Label3)
        Me.GBthree.Controls.Add(Me.Label2)
        Me.GBthree.Controls.Add(Me.TrBtrackbar)
        Me.GBthree.Location = New System.Drawing.Point(3, 348)
        Me.GBthree.Name = "GBthree"
        Me.GBthree.Size = New System.Drawing.Size(863, 136)
        Me.GBthree.TabIndex = 71
        Me.GBthree.TabStop = False
        Me.GBthree.Text = "STEP 3 : set search options"
        Me.GBthree.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.GroupBox2.Controls.Add(Me.TLPselect)
        Me.GroupBox2.Location = New System.Drawing.Point(336, 20)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(521, 101)
        Me.GroupBox2.TabIndex = 55
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Enter text for manual search"
        '
        'TLPselect
        '
        Me.TLPselect.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TLPselect.AutoSize = True
        Me.TLPselect.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLPselect.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TLPselect.ColumnCount = 2
        Me.TLPselect.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLPselect.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLPselect.Location = New System.Drawing.Point(17, 19)
        Me.TLPselect.Name = "TLPselect"
        Me.TLPselect.RowCount = 1
        Me.TLPselect.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLPselect.Size = New System.Drawing.Size(485, 20)
        Me.TLPselect.TabIndex = 40
        '
        'GNBWarning
        '
        Me.GNBWarning.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBWarning.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBWarning.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBWarning.ForeColor = System.Drawing.Color.White
        Me.GNBWarning.GradientLowColor = System.Drawing.Color.Red
        Me.GNBWarning.HighlightGradientLowColor = System.Drawing.Color.Maroon
        Me.GNBWarning.Location = New System.Drawing.Point(247, 104)
        Me.GNBWarning.Name = "GNBWarning"
        Me.GNBWarning.Size = New System.Drawing.Size(80, 26)
        Me.GNBWarning.StayActiveAfterClick = False
        Me.GNBWarning.TabIndex = 54
        CType(Me.GNBWarning, Ascend.Windows.Forms.GradientCaption).Text = "Too High?"
        CType(Me.GNBWarning, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GNBWarning.Visible = False
        '
        'GNBminus10
        '
        Me.GNBminus10.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBminus10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBminus10.GradientLowColor = System.Drawing.Color.Tan
        Me.GNBminus10.Location = New System.Drawing.Point(11, 39)
        Me.GNBminus10.Name = "GNBminus10"
        Me.GNBminus10.Size = New System.Drawing.Size(45, 26)
        Me.GNBminus10.StayActiveAfterClick = False
        Me.GNBminus10.TabIndex = 53
        CType(Me.GNBminus10, Ascend.Windows.Forms.GradientCaption).Text = "-10"
        CType(Me.GNBminus10, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GNBplusten
        '
        Me.GNBplusten.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBplusten.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBplusten.GradientLowColor = System.Drawing.Color.Tan
        Me.GNBplusten.Location = New System.Drawing.Point(264, 39)
        Me.GNBplusten.Name = "GNBplusten"
        Me.GNBplusten.Size = New System.Drawing.Size(45, 26)
        Me.GNBplusten.StayActiveAfterClick = False
        Me.GNBplusten.TabIndex = 52
        CType(Me.GNBplusten, Ascend.Windows.Forms.GradientCaption).Text = "+10"
        CType(Me.GNBplusten, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientNavigationButton4
        '
        Me.GradientNavigationButton4.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton4.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientNavigationButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientNavigationButton4.ForeColor = System.Drawing.Color.White
        Me.GradientNavigationButton4.GradientLowColor = System.Drawing.Color.Blue
        Me.GradientNavigationButton4.Location = New System.Drawing.Point(13, 104)
        Me.GradientNavigationButton4.Name = "GradientNavigationButton4"
        Me.GradientNavigationButton4.Size = New System.Drawing.Size(29, 26)
        Me.GradientNavigationButton4.StayActiveAfterClick = False
        Me.GradientNavigationButton4.TabIndex = 51
        CType(Me.GradientNavigationButton4, Ascend.Windows.Forms.GradientCaption).Text = "?"
        CType(Me.GradientNavigationButton4, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GNBadvancedoptions
        '
        Me.GNBadvancedoptions.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBadvancedoptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBadvancedoptions.GradientLowColor = System.Drawing.Color.Tan
        Me.GNBadvancedoptions.Location = New System.Drawing.Point(45, 104)
        Me.GNBadvancedoptions.Name = "GNBadvancedoptions"
        Me.GNBadvancedoptions.Size = New System.Drawing.Size(175, 26)
        Me.GNBadvancedoptions.StayActiveAfterClick = False
        Me.GNBadvancedoptions.TabIndex = 50
        CType(Me.GNBadvancedoptions, Ascend.Windows.Forms.GradientCaption).Text = "ADVANCED OPTIONS"
        CType(Me.GNBadvancedoptions, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TBvalue
        '
        Me.TBvalue.Location = New System.Drawing.Point(223, 74)
        Me.TBvalue.Mask = "000"
        Me.TBvalue.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.TBvalue.Name = "TBvalue"
        Me.TBvalue.Size = New System.Drawing.Size(24, 20)
        Me.TBvalue.TabIndex = 5
        Me.TBvalue.ValidatingType = GetType(Integer)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(261, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Approximate"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Exact"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(60, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(151, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Tag = "Match Approximation Value -->"
        Me.Label2.Text = "Match Approximation Value -->"
        '
        'TrBtrackbar
        '
        Me.TrBtrackbar.Location = New System.Drawing.Point(52, 19)
        Me.TrBtrackbar.Maximum = 100
        Me.TrBtrackbar.Name = "TrBtrackbar"
        Me.TrBtrackbar.Size = New System.Drawing.Size(206, 45)
        Me.TrBtrackbar.TabIndex = 0
        '
        'GBfour
        '
        Me.GBfour.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GBfour.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TableLayoutPanel1.SetColumnSpan(Me.GBfour, 3)
        Me.GBfour.Controls.Add(Me.Label29)
        Me.GBfour.Controls.Add(Me.GroupBox7)
        Me.GBfour.Controls.Add(Me.Label9)
        Me.GBfour.Controls.Add(Me.GroupBox4)
        Me.GBfour.Controls.Add(Me.GroupBox3)
        Me.GBfour.Location = New System.Drawing.Point(3, 490)
        Me.GBfour.Name = "GBfour"
        Me.GBfour.Padding = New System.Windows.Forms.Padding(1)
        Me.GBfour.Size = New System.Drawing.Size(863, 91)
        Me.GBfour.TabIndex = 72
        Me.GBfour.TabStop = False
        Me.GBfour.Text = "STEP 4:  perform search"
        Me.GBfour.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(493, 39)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(35, 20)
        Me.Label29.TabIndex = 53
        Me.Label29.Text = "OR"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.GNBBatchMode)
        Me.GroupBox7.Controls.Add(Me.GradientNavigationButton17)
        Me.GroupBox7.Location = New System.Drawing.Point(287, 17)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(200, 56)
        Me.GroupBox7.TabIndex = 52
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Create batch job to find duplicates"
        '
        'GNBBatchMode
        '
        Me.GNBBatchMode.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBBatchMode.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBBatchMode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBBatchMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBBatchMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBBatchMode.GradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBBatchMode.HighlightGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBBatchMode.Location = New System.Drawing.Point(68, 19)
        Me.GNBBatchMode.Name = "GNBBatchMode"
        Me.GNBBatchMode.Size = New System.Drawing.Size(117, 23)
        Me.GNBBatchMode.StayActiveAfterClick = False
        Me.GNBBatchMode.TabIndex = 52
        CType(Me.GNBBatchMode, Ascend.Windows.Forms.GradientCaption).Text = "BATCH MODE"
        CType(Me.GNBBatchMode, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientNavigationButton17
        '
        Me.GradientNavigationButton17.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton17.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GradientNavigationButton17.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientNavigationButton17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientNavigationButton17.ForeColor = System.Drawing.Color.White
        Me.GradientNavigationButton17.GradientLowColor = System.Drawing.Color.Blue
        Me.GradientNavigationButton17.Location = New System.Drawing.Point(10, 19)
        Me.GradientNavigationButton17.Name = "GradientNavigationButton17"
        Me.GradientNavigationButton17.Size = New System.Drawing.Size(29, 23)
        Me.GradientNavigationButton17.StayActiveAfterClick = False
        Me.GradientNavigationButton17.TabIndex = 51
        CType(Me.GradientNavigationButton17, Ascend.Windows.Forms.GradientCaption).Text = "?"
        CType(Me.GradientNavigationButton17, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(246, 39)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 20)
        Me.Label9.TabIndex = 49
        Me.Label9.Text = "OR"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GradientNavigationButton6)
        Me.GroupBox4.Controls.Add(Me.GBmanualsearch)
        Me.GroupBox4.Controls.Add(Me.GBcancel)
        Me.GroupBox4.Location = New System.Drawing.Point(528, 18)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(326, 56)
        Me.GroupBox4.TabIndex = 48
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Look for matches for manual search text"
        '
        'GradientNavigationButton6
        '
        Me.GradientNavigationButton6.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton6.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GradientNavigationButton6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientNavigationButton6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientNavigationButton6.ForeColor = System.Drawing.Color.White
        Me.GradientNavigationButton6.GradientLowColor = System.Drawing.Color.Blue
        Me.GradientNavigationButton6.Location = New System.Drawing.Point(16, 19)
        Me.GradientNavigationButton6.Name = "GradientNavigationButton6"
        Me.GradientNavigationButton6.Size = New System.Drawing.Size(29, 23)
        Me.GradientNavigationButton6.StayActiveAfterClick = False
        Me.GradientNavigationButton6.TabIndex = 50
        CType(Me.GradientNavigationButton6, Ascend.Windows.Forms.GradientCaption).Text = "?"
        CType(Me.GradientNavigationButton6, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GBmanualsearch
        '
        Me.GBmanualsearch.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GBmanualsearch.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GBmanualsearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GBmanualsearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GBmanualsearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBmanualsearch.GradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GBmanualsearch.HighlightGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GBmanualsearch.Location = New System.Drawing.Point(60, 19)
        Me.GBmanualsearch.Name = "GBmanualsearch"
        Me.GBmanualsearch.Size = New System.Drawing.Size(117, 23)
        Me.GBmanualsearch.StayActiveAfterClick = False
        Me.GBmanualsearch.TabIndex = 45
        CType(Me.GBmanualsearch, Ascend.Windows.Forms.GradientCaption).Text = "MANUAL SEARCH"
        CType(Me.GBmanualsearch, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GBcancel
        '
        Me.GBcancel.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GBcancel.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GBcancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GBcancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GBcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBcancel.GradientLowColor = System.Drawing.Color.Yellow
        Me.GBcancel.HighlightGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.GBcancel.Location = New System.Drawing.Point(197, 19)
        Me.GBcancel.Name = "GBcancel"
        Me.GBcancel.Size = New System.Drawing.Size(117, 23)
        Me.GBcancel.StayActiveAfterClick = False
        Me.GBcancel.TabIndex = 46
        CType(Me.GBcancel, Ascend.Windows.Forms.GradientCaption).Text = "CANCEL"
        CType(Me.GBcancel, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GBcancel.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GradientNavigationButton5)
        Me.GroupBox3.Controls.Add(Me.GBfindduplicates)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 18)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(231, 55)
        Me.GroupBox3.TabIndex = 47
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Interactively find duplicates"
        '
        'GradientNavigationButton5
        '
        Me.GradientNavigationButton5.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton5.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GradientNavigationButton5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientNavigationButton5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientNavigationButton5.ForeColor = System.Drawing.Color.White
        Me.GradientNavigationButton5.GradientLowColor = System.Drawing.Color.Blue
        Me.GradientNavigationButton5.Location = New System.Drawing.Point(4, 19)
        Me.GradientNavigationButton5.Name = "GradientNavigationButton5"
        Me.GradientNavigationButton5.Size = New System.Drawing.Size(29, 23)
        Me.GradientNavigationButton5.StayActiveAfterClick = False
        Me.GradientNavigationButton5.TabIndex = 50
        CType(Me.GradientNavigationButton5, Ascend.Windows.Forms.GradientCaption).Text = "?"
        CType(Me.GradientNavigationButton5, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GBfindduplicates
        '
        Me.GBfindduplicates.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GBfindduplicates.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GBfindduplicates.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GBfindduplicates.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GBfindduplicates.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBfindduplicates.GradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GBfindduplicates.HighlightGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GBfindduplicates.Location = New System.Drawing.Point(37, 19)
        Me.GBfindduplicates.Name = "GBfindduplicates"
        Me.GBfindduplicates.Size = New System.Drawing.Size(175, 23)
        Me.GBfindduplicates.StayActiveAfterClick = False
        Me.GBfindduplicates.TabIndex = 44
        CType(Me.GBfindduplicates, Ascend.Windows.Forms.GradientCaption).Text = "FIND DUPLICATES"
        CType(Me.GBfindduplicates, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GNBsavesettings
        '
        Me.GNBsavesettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBsavesettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBsavesettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBsavesettings.GradientLowColor = System.Drawing.SystemColors.Highlight
        Me.GNBsavesettings.Location = New System.Drawing.Point(56, 595)
        Me.GNBsavesettings.Name = "GNBsavesettings"
        Me.GNBsavesettings.Size = New System.Drawing.Size(175, 26)
        Me.GNBsavesettings.StayActiveAfterClick = False
        Me.GNBsavesettings.TabIndex = 73
        CType(Me.GNBsavesettings, Ascend.Windows.Forms.GradientCaption).Text = "SAVE SETTINGS"
        CType(Me.GNBsavesettings, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GNBexitapp
        '
        Me.GNBexitapp.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBexitapp.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBexitapp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GNBexitapp.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBexitapp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBexitapp.ForeColor = System.Drawing.Color.White
        Me.GNBexitapp.GradientLowColor = System.Drawing.Color.Red
        Me.GNBexitapp.HighlightGradientLowColor = System.Drawing.Color.Maroon
        Me.GNBexitapp.Location = New System.Drawing.Point(546, 598)
        Me.GNBexitapp.Name = "GNBexitapp"
        Me.GNBexitapp.Size = New System.Drawing.Size(117, 23)
        Me.GNBexitapp.StayActiveAfterClick = False
        Me.GNBexitapp.TabIndex = 72
        CType(Me.GNBexitapp, Ascend.Windows.Forms.GradientCaption).Text = "Exit EldeDor"
        CType(Me.GNBexitapp, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientNavigationButton13
        '
        Me.GradientNavigationButton13.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton13.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GradientNavigationButton13.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientNavigationButton13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientNavigationButton13.ForeColor = System.Drawing.Color.White
        Me.GradientNavigationButton13.GradientLowColor = System.Drawing.Color.Blue
        Me.GradientNavigationButton13.Location = New System.Drawing.Point(817, 598)
        Me.GradientNavigationButton13.Name = "GradientNavigationButton13"
        Me.GradientNavigationButton13.Size = New System.Drawing.Size(21, 23)
        Me.GradientNavigationButton13.StayActiveAfterClick = False
        Me.GradientNavigationButton13.TabIndex = 71
        CType(Me.GradientNavigationButton13, Ascend.Windows.Forms.GradientCaption).Text = "?"
        CType(Me.GradientNavigationButton13, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GNBactivate
        '
        Me.GNBactivate.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBactivate.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBactivate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GNBactivate.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBactivate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBactivate.ForeColor = System.Drawing.Color.White
        Me.GNBactivate.GradientLowColor = System.Drawing.Color.Red
        Me.GNBactivate.HighlightGradientLowColor = System.Drawing.Color.Maroon
        Me.GNBactivate.Location = New System.Drawing.Point(684, 598)
        Me.GNBactivate.Name = "GNBactivate"
        Me.GNBactivate.Size = New System.Drawing.Size(119, 23)
        Me.GNBactivate.StayActiveAfterClick = False
        Me.GNBactivate.TabIndex = 70
        CType(Me.GNBactivate, Ascend.Windows.Forms.GradientCaption).Text = "Activate"
        CType(Me.GNBactivate, Ascend.Windows.Forms.GradientCaption).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 627)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(887, 22)
        Me.StatusStrip1.TabIndex = 72
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(200, 16)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(670, 17)
        Me.ToolStripStatusLabel1.Spring = True
        '
        'OFDflatfile
        '
        Me.OFDflatfile.FileName = "OpenFileDialog1"
        '
        'OFPexcelfile
        '
        Me.OFPexcelfile.FileName = "OpenFileDialog1"
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'OFDxml
        '
        Me.OFDxml.FileName = "OpenFileDialog1"
        '
        'OFDaccess
        '
        Me.OFDaccess.FileName = "OpenFileDialog1"
        '
        'OFDacldictionary
        '
        Me.OFDacldictionary.FileName = "OpenFileDialog1"
        '
        'OFDaclfilename
        '
        Me.OFDaclfilename.FileName = "OpenFileDialog1"
        '
        'WarningTimer
        '
        Me.WarningTimer.Interval = 500
        '
        'DupChecker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(887, 649)
        Me.Controls.Add(Me.GradientNavigationButton13)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GNBactivate)
        Me.Controls.Add(Me.GNBexitapp)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.GNBsavesettings)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "DupChecker"
        Me.Text = "EldeDor fuzzy logic duplication checker "
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GPwelcome.ResumeLayout(False)
        Me.GPwelcome.PerformLayout()
        Me.GBone.ResumeLayout(False)
        Me.GradientPanel1.ResumeLayout(False)
        Me.GradientPanel1.PerformLayout()
        Me.TBparams.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GradientPanel4.ResumeLayout(False)
        Me.GradientPanel4.PerformLayout()
        Me.GBexcel.ResumeLayout(False)
        Me.GBexcel.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GradientPanel7.ResumeLayout(False)
        Me.GradientPanel7.PerformLayout()
        Me.GBflatfileparameters.ResumeLayout(False)
        Me.GBflatfileparameters.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GradientPanel3.ResumeLayout(False)
        Me.GradientPanel3.PerformLayout()
        Me.GBtableorsql.ResumeLayout(False)
        Me.GBtableorsql.PerformLayout()
        Me.GBcredentials.ResumeLayout(False)
        Me.GBcredentials.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GradientPanel8.ResumeLayout(False)
        Me.GradientPanel8.PerformLayout()
        Me.GBxmltest.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GradientPanel5.ResumeLayout(False)
        Me.GradientPanel5.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.GBmssecurity.ResumeLayout(False)
        Me.GBmssecurity.PerformLayout()
        Me.GradientPanel6.ResumeLayout(False)
        Me.GradientPanel6.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.GradientPanel10.ResumeLayout(False)
        Me.GradientPanel10.PerformLayout()
        Me.GBaccesstableorsql.ResumeLayout(False)
        Me.GBaccesstableorsql.PerformLayout()
        Me.GradientPanel9.ResumeLayout(False)
        Me.GradientPanel9.PerformLayout()
        Me.GBaccess_credentials.ResumeLayout(False)
        Me.GBaccess_credentials.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.GBaclparameters.ResumeLayout(False)
        Me.GradientPanel11.ResumeLayout(False)
        Me.GradientPanel11.PerformLayout()
        Me.GNBaclpanel.ResumeLayout(False)
        Me.GNBaclpanel.PerformLayout()
        Me.GBtwo.ResumeLayout(False)
        Me.GradientPanel2.ResumeLayout(False)
        Me.GradientPanel2.PerformLayout()
        Me.GBthree.ResumeLayout(False)
        Me.GBthree.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.TrBtrackbar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBfour.ResumeLayout(False)
        Me.GBfour.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
