<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindDuplicatesBatch
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FindDuplicatesBatch))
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
        Me.GradientNavigationButton1 = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.CBoverridefileinbatchmode = New System.Windows.Forms.CheckBox()
        Me.CBoptions = New System.Windows.Forms.CheckBox()
        Me.GNBselectoutputfile = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.LBfileselected = New System.Windows.Forms.Label()
        Me.GNBbatchmode = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.GBthree = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GNBstatus = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GNBhelp = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog()
        Me.GBone.SuspendLayout()
        Me.GBflatfileoptions.SuspendLayout()
        Me.GBtwofivenew.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GBthree.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GBone
        '
        Me.GBone.Controls.Add(Me.RBexcel)
        Me.GBone.Controls.Add(Me.RBflatfile)
        Me.GBone.Controls.Add(Me.GBflatfileoptions)
        Me.GBone.Location = New System.Drawing.Point(12, 12)
        Me.GBone.Name = "GBone"
        Me.GBone.Size = New System.Drawing.Size(349, 125)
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
        Me.GBtwofivenew.Location = New System.Drawing.Point(13, 143)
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
        Me.GroupBox2.Controls.Add(Me.GradientNavigationButton1)
        Me.GroupBox2.Controls.Add(Me.CBoverridefileinbatchmode)
        Me.GroupBox2.Controls.Add(Me.CBoptions)
        Me.GroupBox2.Controls.Add(Me.GNBselectoutputfile)
        Me.GroupBox2.Controls.Add(Me.LBfileselected)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 209)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(350, 122)
        Me.GroupBox2.TabIndex = 40
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "STEP 3 - select output file"
        '
        'GradientNavigationButton1
        '
        Me.GradientNavigationButton1.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton1.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GradientNavigationButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientNavigationButton1.ForeColor = System.Drawing.Color.White
        Me.GradientNavigationButton1.GradientLowColor = System.Drawing.Color.Blue
        Me.GradientNavigationButton1.Location = New System.Drawing.Point(201, 61)
        Me.GradientNavigationButton1.Name = "GradientNavigationButton1"
        Me.GradientNavigationButton1.Size = New System.Drawing.Size(29, 26)
        Me.GradientNavigationButton1.StayActiveAfterClick = False
        Me.GradientNavigationButton1.TabIndex = 53
        Me.GradientNavigationButton1.Text = "?"
        Me.GradientNavigationButton1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CBoverridefileinbatchmode
        '
        Me.CBoverridefileinbatchmode.AutoSize = True
        Me.CBoverridefileinbatchmode.Location = New System.Drawing.Point(18, 29)
        Me.CBoverridefileinbatchmode.Name = "CBoverridefileinbatchmode"
        Me.CBoverridefileinbatchmode.Size = New System.Drawing.Size(115, 17)
        Me.CBoverridefileinbatchmode.TabIndex = 52
        Me.CBoverridefileinbatchmode.Text = "Override output file"
        Me.CBoverridefileinbatchmode.UseVisualStyleBackColor = True
        '
        'CBoptions
        '
        Me.CBoptions.AutoSize = True
        Me.CBoptions.Checked = True
        Me.CBoptions.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBoptions.Location = New System.Drawing.Point(203, 29)
        Me.CBoptions.Name = "CBoptions"
        Me.CBoptions.Size = New System.Drawing.Size(147, 17)
        Me.CBoptions.TabIndex = 51
        Me.CBoptions.Text = "Include Options In Output"
        Me.CBoptions.UseVisualStyleBackColor = True
        '
        'GNBselectoutputfile
        '
        Me.GNBselectoutputfile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBselectoutputfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBselectoutputfile.GradientLowColor = System.Drawing.Color.YellowGreen
        Me.GNBselectoutputfile.Location = New System.Drawing.Point(18, 61)
        Me.GNBselectoutputfile.Name = "GNBselectoutputfile"
        Me.GNBselectoutputfile.Size = New System.Drawing.Size(165, 26)
        Me.GNBselectoutputfile.StayActiveAfterClick = False
        Me.GNBselectoutputfile.TabIndex = 50
        Me.GNBselectoutputfile.Text = "Select output file"
        Me.GNBselectoutputfile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LBfileselected
        '
        Me.LBfileselected.AutoSize = True
        Me.LBfileselected.Location = New System.Drawing.Point(15, 99)
        Me.LBfileselected.Name = "LBfileselected"
        Me.LBfileselected.Size = New System.Drawing.Size(90, 13)
        Me.LBfileselected.TabIndex = 19
        Me.LBfileselected.Text = "testmyfileselected"
        '
        'GNBbatchmode
        '
        Me.GNBbatchmode.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBbatchmode.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBbatchmode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBbatchmode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBbatchmode.GradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBbatchmode.HighlightGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBbatchmode.Location = New System.Drawing.Point(112, 166)
        Me.GNBbatchmode.Name = "GNBbatchmode"
        Me.GNBbatchmode.Size = New System.Drawing.Size(111, 26)
        Me.GNBbatchmode.StayActiveAfterClick = False
        Me.GNBbatchmode.TabIndex = 48
        Me.GNBbatchmode.Text = "BATCH MODE"
        Me.GNBbatchmode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "txt"
        '
        'GBthree
        '
        Me.GBthree.Controls.Add(Me.Label5)
        Me.GBthree.Controls.Add(Me.GNBstatus)
        Me.GBthree.Controls.Add(Me.Label4)
        Me.GBthree.Controls.Add(Me.GNBhelp)
        Me.GBthree.Controls.Add(Me.GNBbatchmode)
        Me.GBthree.Location = New System.Drawing.Point(13, 353)
        Me.GBthree.Name = "GBthree"
        Me.GBthree.Size = New System.Drawing.Size(349, 198)
        Me.GBthree.TabIndex = 41
        Me.GBthree.TabStop = False
        Me.GBthree.Text = "STEP 4 - set up bat file for batch mode. "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 16)
        Me.Label5.MaximumSize = New System.Drawing.Size(325, 200)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(323, 143)
        Me.Label5.TabIndex = 53
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'GNBstatus
        '
        Me.GNBstatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBstatus.Location = New System.Drawing.Point(6, 166)
        Me.GNBstatus.Name = "GNBstatus"
        Me.GNBstatus.Size = New System.Drawing.Size(74, 26)
        Me.GNBstatus.StayActiveAfterClick = False
        Me.GNBstatus.TabIndex = 52
        Me.GNBstatus.Text = "STATUS"
        Me.GNBstatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 20)
        Me.Label4.MaximumSize = New System.Drawing.Size(325, 200)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 13)
        Me.Label4.TabIndex = 51
        '
        'GNBhelp
        '
        Me.GNBhelp.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBhelp.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GNBhelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBhelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBhelp.ForeColor = System.Drawing.Color.White
        Me.GNBhelp.GradientLowColor = System.Drawing.Color.Blue
        Me.GNBhelp.Location = New System.Drawing.Point(313, 166)
        Me.GNBhelp.Name = "GNBhelp"
        Me.GNBhelp.Size = New System.Drawing.Size(29, 26)
        Me.GNBhelp.StayActiveAfterClick = False
        Me.GNBhelp.TabIndex = 50
        Me.GNBhelp.Text = "?"
        Me.GNBhelp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 554)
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
        'SaveFileDialog2
        '
        Me.SaveFileDialog2.DefaultExt = "bat"
        '
        'FindDuplicatesBatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(374, 576)
        Me.Controls.Add(Me.GBtwofivenew)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GBthree)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GBone)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FindDuplicatesBatch"
        Me.Text = "Search for duplicates using batch mode."
        Me.GBone.ResumeLayout(False)
        Me.GBone.PerformLayout()
        Me.GBflatfileoptions.ResumeLayout(False)
        Me.GBflatfileoptions.PerformLayout()
        Me.GBtwofivenew.ResumeLayout(False)
        Me.GBtwofivenew.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GBthree.ResumeLayout(False)
        Me.GBthree.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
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
    Friend WithEvents GNBselectoutputfile As Ascend.Windows.Forms.GradientNavigationButton
    Friend WithEvents GNBhelp As Ascend.Windows.Forms.GradientNavigationButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TBmaxrecs As System.Windows.Forms.TextBox
    Friend WithEvents CBoptions As System.Windows.Forms.CheckBox
    Friend WithEvents RBexcel As System.Windows.Forms.RadioButton
    Friend WithEvents RBflatfile As System.Windows.Forms.RadioButton
    Friend WithEvents GNBbatchmode As Ascend.Windows.Forms.GradientNavigationButton
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CBoverridefileinbatchmode As System.Windows.Forms.CheckBox
    Friend WithEvents GNBstatus As Ascend.Windows.Forms.GradientNavigationButton
    Friend WithEvents GradientNavigationButton1 As Ascend.Windows.Forms.GradientNavigationButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
