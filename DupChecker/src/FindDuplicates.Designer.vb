<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindDuplicates
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FindDuplicates))
        Me.GBone = New System.Windows.Forms.GroupBox()
        Me.RBexcel = New System.Windows.Forms.RadioButton()
        Me.RBflatfile = New System.Windows.Forms.RadioButton()
        Me.GBflatfileoptions = New System.Windows.Forms.GroupBox()
        Me.TBtextqualifier = New System.Windows.Forms.TextBox()
        Me.TBother = New System.Windows.Forms.TextBox()
        Me.RBother = New System.Windows.Forms.RadioButton()
        Me.LBtextqualifier = New System.Windows.Forms.Label()
        Me.RBspace = New System.Windows.Forms.RadioButton()
        Me.RBcomma = New System.Windows.Forms.RadioButton()
        Me.RBsemicolon = New System.Windows.Forms.RadioButton()
        Me.RBtab = New System.Windows.Forms.RadioButton()
        Me.GBtwofivenew = New System.Windows.Forms.GroupBox()
        Me.TBmaxrecs = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TBthreads = New System.Windows.Forms.MaskedTextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CBoptions = New System.Windows.Forms.CheckBox()
        Me.GNBselectoutputfile = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.LBfileselected = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.GBthree = New System.Windows.Forms.GroupBox()
        Me.GNBcancel = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GNBfindduplicates = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.GBfive = New System.Windows.Forms.GroupBox()
        Me.LBtimings = New System.Windows.Forms.Label()
        Me.GNBsavesettings = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GNBhelp = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog()
        Me.GNBstatus = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.GBone.SuspendLayout()
        Me.GBflatfileoptions.SuspendLayout()
        Me.GBtwofivenew.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GBthree.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GBfive.SuspendLayout()
        Me.SuspendLayout()
        '
        'GBone
        '
        Me.GBone.Controls.Add(Me.RBexcel)
        Me.GBone.Controls.Add(Me.RBflatfile)
        Me.GBone.Controls.Add(Me.GBflatfileoptions)
        Me.GBone.Location = New System.Drawing.Point(12, 12)
        Me.GBone.Name = "GBone"
        Me.GBone.Size = New System.Drawing.Size(349, 123)
        Me.GBone.TabIndex = 2
        Me.GBone.TabStop = False
        Me.GBone.Text = "STEP 1 - select output and run options"
        '
        'RBexcel
        '
        Me.RBexcel.AutoSize = True
        Me.RBexcel.Location = New System.Drawing.Point(207, 19)
        Me.RBexcel.Name = "RBexcel"
        Me.RBexcel.Size = New System.Drawing.Size(51, 17)
        Me.RBexcel.TabIndex = 2
        Me.RBexcel.TabStop = True
        Me.RBexcel.Text = "Excel"
        Me.RBexcel.UseVisualStyleBackColor = True
        '
        'RBflatfile
        '
        Me.RBflatfile.AutoSize = True
        Me.RBflatfile.Location = New System.Drawing.Point(113, 19)
        Me.RBflatfile.Name = "RBflatfile"
        Me.RBflatfile.Size = New System.Drawing.Size(87, 17)
        Me.RBflatfile.TabIndex = 1
        Me.RBflatfile.TabStop = True
        Me.RBflatfile.Text = "Flat File (text)"
        Me.RBflatfile.UseVisualStyleBackColor = True
        '
        'GBflatfileoptions
        '
        Me.GBflatfileoptions.Controls.Add(Me.TBtextqualifier)
        Me.GBflatfileoptions.Controls.Add(Me.TBother)
        Me.GBflatfileoptions.Controls.Add(Me.RBother)
        Me.GBflatfileoptions.Controls.Add(Me.LBtextqualifier)
        Me.GBflatfileoptions.Controls.Add(Me.RBspace)
        Me.GBflatfileoptions.Controls.Add(Me.RBcomma)
        Me.GBflatfileoptions.Controls.Add(Me.RBsemicolon)
        Me.GBflatfileoptions.Controls.Add(Me.RBtab)
        Me.GBflatfileoptions.Location = New System.Drawing.Point(17, 39)
        Me.GBflatfileoptions.Name = "GBflatfileoptions"
        Me.GBflatfileoptions.Size = New System.Drawing.Size(323, 76)
        Me.GBflatfileoptions.TabIndex = 0
        Me.GBflatfileoptions.TabStop = False
        Me.GBflatfileoptions.Text = "Select Delimiters"
        '
        'TBtextqualifier
        '
        Me.TBtextqualifier.Location = New System.Drawing.Point(258, 44)
        Me.TBtextqualifier.MaxLength = 1
        Me.TBtextqualifier.Name = "TBtextqualifier"
        Me.TBtextqualifier.Size = New System.Drawing.Size(23, 20)
        Me.TBtextqualifier.TabIndex = 2
        '
        'TBother
        '
        Me.TBother.Location = New System.Drawing.Point(258, 18)
        Me.TBother.MaxLength = 5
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
        'LBtextqualifier
        '
        Me.LBtextqualifier.AutoSize = True
        Me.LBtextqualifier.Location = New System.Drawing.Point(180, 46)
        Me.LBtextqualifier.Name = "LBtextqualifier"
        Me.LBtextqualifier.Size = New System.Drawing.Size(72, 13)
        Me.LBtextqualifier.TabIndex = 1
        Me.LBtextqualifier.Text = "Text Qualifier:"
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
        'GBtwofivenew
        '
        Me.GBtwofivenew.Controls.Add(Me.TBmaxrecs)
        Me.GBtwofivenew.Controls.Add(Me.Label3)
        Me.GBtwofivenew.Controls.Add(Me.Label2)
        Me.GBtwofivenew.Controls.Add(Me.Label1)
        Me.GBtwofivenew.Controls.Add(Me.TBthreads)
        Me.GBtwofivenew.Location = New System.Drawing.Point(13, 141)
        Me.GBtwofivenew.Name = "GBtwofivenew"
        Me.GBtwofivenew.Size = New System.Drawing.Size(348, 64)
        Me.GBtwofivenew.TabIndex = 43
        Me.GBtwofivenew.TabStop = False
        Me.GBtwofivenew.Text = "STEP 2 - Select number of threads and max records"
        '
        'TBmaxrecs
        '
        Me.TBmaxrecs.Location = New System.Drawing.Point(222, 22)
        Me.TBmaxrecs.Name = "TBmaxrecs"
        Me.TBmaxrecs.Size = New System.Drawing.Size(59, 20)
        Me.TBmaxrecs.TabIndex = 25
        Me.TBmaxrecs.Text = "ALL"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(287, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "recs"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(175, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Select "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Set number of threads:"
        '
        'TBthreads
        '
        Me.TBthreads.Location = New System.Drawing.Point(134, 22)
        Me.TBthreads.Mask = "00"
        Me.TBthreads.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.TBthreads.Name = "TBthreads"
        Me.TBthreads.Size = New System.Drawing.Size(24, 20)
        Me.TBthreads.TabIndex = 21
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CBoptions)
        Me.GroupBox2.Controls.Add(Me.GNBselectoutputfile)
        Me.GroupBox2.Controls.Add(Me.LBfileselected)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 209)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(350, 97)
        Me.GroupBox2.TabIndex = 40
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "STEP 3 - select output file"
        '
        'CBoptions
        '
        Me.CBoptions.AutoSize = True
        Me.CBoptions.Checked = True
        Me.CBoptions.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBoptions.Location = New System.Drawing.Point(197, 19)
        Me.CBoptions.Name = "CBoptions"
        Me.CBoptions.Size = New System.Drawing.Size(147, 17)
        Me.CBoptions.TabIndex = 51
        Me.CBoptions.Text = "Include Options In Output"
        Me.CBoptions.UseVisualStyleBackColor = True
        '
        'GNBselectoutputfile
        '
        Me.GNBselectoutputfile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBselectoutputfile.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBselectoutputfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBselectoutputfile.GradientLowColor = System.Drawing.Color.YellowGreen
        Me.GNBselectoutputfile.Location = New System.Drawing.Point(14, 19)
        Me.GNBselectoutputfile.Name = "GNBselectoutputfile"
        Me.GNBselectoutputfile.StayActiveAfterClick = False
        Me.GNBselectoutputfile.TabIndex = 50
        Me.GNBselectoutputfile.Text = "Select output file"
        Me.GNBselectoutputfile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LBfileselected
        '
        Me.LBfileselected.AutoSize = True
        Me.LBfileselected.Location = New System.Drawing.Point(15, 72)
        Me.LBfileselected.Name = "LBfileselected"
        Me.LBfileselected.Size = New System.Drawing.Size(90, 13)
        Me.LBfileselected.TabIndex = 19
        Me.LBfileselected.Text = "testmyfileselected"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "txt"
        '
        'GBthree
        '
        Me.GBthree.Controls.Add(Me.GNBcancel)
        Me.GBthree.Controls.Add(Me.GNBfindduplicates)
        Me.GBthree.Location = New System.Drawing.Point(13, 312)
        Me.GBthree.Name = "GBthree"
        Me.GBthree.Size = New System.Drawing.Size(349, 57)
        Me.GBthree.TabIndex = 41
        Me.GBthree.TabStop = False
        Me.GBthree.Text = "STEP 4 - perform check and output to file"
        Me.GBthree.Visible = False
        '
        'GNBcancel
        '
        Me.GNBcancel.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBcancel.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBcancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBcancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBcancel.GradientLowColor = System.Drawing.Color.Yellow
        Me.GNBcancel.HighlightGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.GNBcancel.Location = New System.Drawing.Point(271, 19)
        Me.GNBcancel.Name = "GNBcancel"
        Me.GNBcancel.Size = New System.Drawing.Size(70, 23)
        Me.GNBcancel.StayActiveAfterClick = False
        Me.GNBcancel.TabIndex = 47
        Me.GNBcancel.Text = "CANCEL"
        Me.GNBcancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GNBcancel.Visible = False
        '
        'GNBfindduplicates
        '
        Me.GNBfindduplicates.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBfindduplicates.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBfindduplicates.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBfindduplicates.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBfindduplicates.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBfindduplicates.GradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBfindduplicates.HighlightGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBfindduplicates.Location = New System.Drawing.Point(17, 19)
        Me.GNBfindduplicates.Name = "GNBfindduplicates"
        Me.GNBfindduplicates.Size = New System.Drawing.Size(111, 23)
        Me.GNBfindduplicates.StayActiveAfterClick = False
        Me.GNBfindduplicates.TabIndex = 45
        Me.GNBfindduplicates.Text = "START SEARCH"
        Me.GNBfindduplicates.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 504)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(374, 22)
        Me.StatusStrip1.TabIndex = 42
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'GBfive
        '
        Me.GBfive.Controls.Add(Me.LBtimings)
        Me.GBfive.Location = New System.Drawing.Point(12, 375)
        Me.GBfive.Name = "GBfive"
        Me.GBfive.Size = New System.Drawing.Size(349, 80)
        Me.GBfive.TabIndex = 44
        Me.GBfive.TabStop = False
        Me.GBfive.Text = "Timings window"
        Me.GBfive.Visible = False
        '
        'LBtimings
        '
        Me.LBtimings.AutoSize = True
        Me.LBtimings.Location = New System.Drawing.Point(13, 25)
        Me.LBtimings.MaximumSize = New System.Drawing.Size(330, 50)
        Me.LBtimings.Name = "LBtimings"
        Me.LBtimings.Size = New System.Drawing.Size(39, 13)
        Me.LBtimings.TabIndex = 0
        Me.LBtimings.Text = "Label2"
        '
        'GNBsavesettings
        '
        Me.GNBsavesettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBsavesettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBsavesettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBsavesettings.Location = New System.Drawing.Point(125, 469)
        Me.GNBsavesettings.Name = "GNBsavesettings"
        Me.GNBsavesettings.Size = New System.Drawing.Size(121, 26)
        Me.GNBsavesettings.StayActiveAfterClick = False
        Me.GNBsavesettings.TabIndex = 48
        Me.GNBsavesettings.Text = "SAVE SETTINGS"
        Me.GNBsavesettings.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.GNBhelp.Location = New System.Drawing.Point(336, 469)
        Me.GNBhelp.Name = "GNBhelp"
        Me.GNBhelp.Size = New System.Drawing.Size(29, 26)
        Me.GNBhelp.StayActiveAfterClick = False
        Me.GNBhelp.TabIndex = 50
        Me.GNBhelp.Text = "?"
        Me.GNBhelp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SaveFileDialog2
        '
        Me.SaveFileDialog2.DefaultExt = "bat"
        '
        'GNBstatus
        '
        Me.GNBstatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBstatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GNBstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBstatus.Location = New System.Drawing.Point(12, 469)
        Me.GNBstatus.Name = "GNBstatus"
        Me.GNBstatus.Size = New System.Drawing.Size(74, 26)
        Me.GNBstatus.StayActiveAfterClick = False
        Me.GNBstatus.TabIndex = 51
        Me.GNBstatus.Text = "STATUS"
        Me.GNBstatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FindDuplicates
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(374, 526)
        Me.Controls.Add(Me.GNBstatus)
        Me.Controls.Add(Me.GNBhelp)
        Me.Controls.Add(Me.GNBsavesettings)
        Me.Controls.Add(Me.GBtwofivenew)
        Me.Controls.Add(Me.GBfive)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GBthree)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GBone)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FindDuplicates"
        Me.Text = "Search for duplicates interactively"
        Me.GBone.ResumeLayout(False)
        Me.GBone.PerformLayout()
        Me.GBflatfileoptions.ResumeLayout(False)
        Me.GBflatfileoptions.PerformLayout()
        Me.GBtwofivenew.ResumeLayout(False)
        Me.GBtwofivenew.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GBthree.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GBfive.ResumeLayout(False)
        Me.GBfive.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GBone As System.Windows.Forms.GroupBox
    Friend WithEvents GBflatfileoptions As System.Windows.Forms.GroupBox
    Friend WithEvents RBsemicolon As System.Windows.Forms.RadioButton
    Friend WithEvents RBtab As System.Windows.Forms.RadioButton
    Friend WithEvents TBother As System.Windows.Forms.TextBox
    Friend WithEvents RBother As System.Windows.Forms.RadioButton
    Friend WithEvents RBspace As System.Windows.Forms.RadioButton
    Friend WithEvents RBcomma As System.Windows.Forms.RadioButton
    Friend WithEvents TBtextqualifier As System.Windows.Forms.TextBox
    Friend WithEvents LBtextqualifier As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents LBfileselected As System.Windows.Forms.Label
    Friend WithEvents GBthree As System.Windows.Forms.GroupBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TBthreads As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GBtwofivenew As System.Windows.Forms.GroupBox
    Friend WithEvents GBfive As System.Windows.Forms.GroupBox
    Friend WithEvents LBtimings As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TBmaxrecs As System.Windows.Forms.TextBox
    Friend WithEvents CBoptions As System.Windows.Forms.CheckBox
    Friend WithEvents RBexcel As System.Windows.Forms.RadioButton
    Friend WithEvents RBflatfile As System.Windows.Forms.RadioButton
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Private WithEvents GNBsavesettings As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GNBselectoutputfile As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GNBfindduplicates As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GNBcancel As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GNBhelp As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GNBstatus As Ascend.Windows.Forms.GradientNavigationButton
End Class
