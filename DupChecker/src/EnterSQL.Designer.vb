<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EnterSQL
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EnterSQL))
        Me.Label1 = New System.Windows.Forms.Label
        Me.TBsql = New System.Windows.Forms.TextBox
        Me.LBinfo = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.GNBsavesettings = New Ascend.Windows.Forms.GradientNavigationButton
        Me.GradientNavigationButton6 = New Ascend.Windows.Forms.GradientNavigationButton
        Me.GNBtestodbc = New Ascend.Windows.Forms.GradientNavigationButton
        Me.GBcancel = New Ascend.Windows.Forms.GradientNavigationButton
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(85, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(416, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Enter your sql statement here. You can click on the ""TEST SQL"" button to test val" & _
            "idity."
        '
        'TBsql
        '
        Me.TBsql.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TBsql.Location = New System.Drawing.Point(12, 62)
        Me.TBsql.Multiline = True
        Me.TBsql.Name = "TBsql"
        Me.TBsql.Size = New System.Drawing.Size(560, 400)
        Me.TBsql.TabIndex = 1
        '
        'LBinfo
        '
        Me.LBinfo.AutoSize = True
        Me.LBinfo.BackColor = System.Drawing.Color.AliceBlue
        Me.LBinfo.Location = New System.Drawing.Point(167, 35)
        Me.LBinfo.Name = "LBinfo"
        Me.LBinfo.Size = New System.Drawing.Size(39, 13)
        Me.LBinfo.TabIndex = 34
        Me.LBinfo.Text = "Label2"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Firebrick
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(34, 465)
        Me.Label2.MaximumSize = New System.Drawing.Size(500, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(499, 39)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 558)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(584, 22)
        Me.StatusStrip1.TabIndex = 37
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
        'GNBsavesettings
        '
        Me.GNBsavesettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBsavesettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBsavesettings.Location = New System.Drawing.Point(182, 515)
        Me.GNBsavesettings.Name = "GNBsavesettings"
        Me.GNBsavesettings.Size = New System.Drawing.Size(165, 26)
        Me.GNBsavesettings.StayActiveAfterClick = False
        Me.GNBsavesettings.TabIndex = 49
        Me.GNBsavesettings.Text = "SAVE SETTINGS"
        Me.GNBsavesettings.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientNavigationButton6
        '
        Me.GradientNavigationButton6.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton6.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GradientNavigationButton6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GradientNavigationButton6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientNavigationButton6.ForeColor = System.Drawing.Color.White
        Me.GradientNavigationButton6.GradientLowColor = System.Drawing.Color.Blue
        Me.GradientNavigationButton6.Location = New System.Drawing.Point(543, 9)
        Me.GradientNavigationButton6.Name = "GradientNavigationButton6"
        Me.GradientNavigationButton6.Size = New System.Drawing.Size(29, 26)
        Me.GradientNavigationButton6.StayActiveAfterClick = False
        Me.GradientNavigationButton6.TabIndex = 51
        Me.GradientNavigationButton6.Text = "?"
        Me.GradientNavigationButton6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GNBtestodbc
        '
        Me.GNBtestodbc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBtestodbc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBtestodbc.GradientLowColor = System.Drawing.Color.OliveDrab
        Me.GNBtestodbc.Location = New System.Drawing.Point(407, 515)
        Me.GNBtestodbc.Name = "GNBtestodbc"
        Me.GNBtestodbc.Size = New System.Drawing.Size(165, 26)
        Me.GNBtestodbc.StayActiveAfterClick = False
        Me.GNBtestodbc.TabIndex = 52
        Me.GNBtestodbc.Text = "Test SQL"
        Me.GNBtestodbc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GBcancel
        '
        Me.GBcancel.ActiveGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GBcancel.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GBcancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GBcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBcancel.GradientLowColor = System.Drawing.Color.Yellow
        Me.GBcancel.HighlightGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.GBcancel.Location = New System.Drawing.Point(12, 518)
        Me.GBcancel.Name = "GBcancel"
        Me.GBcancel.Size = New System.Drawing.Size(117, 23)
        Me.GBcancel.StayActiveAfterClick = False
        Me.GBcancel.TabIndex = 53
        Me.GBcancel.Text = "CANCEL"
        Me.GBcancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GBcancel.Visible = False
        '
        'EnterSQL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 580)
        Me.Controls.Add(Me.GBcancel)
        Me.Controls.Add(Me.GNBtestodbc)
        Me.Controls.Add(Me.GradientNavigationButton6)
        Me.Controls.Add(Me.GNBsavesettings)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LBinfo)
        Me.Controls.Add(Me.TBsql)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "EnterSQL"
        Me.Text = "enter_sql"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TBsql As System.Windows.Forms.TextBox
    Friend WithEvents LBinfo As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GNBsavesettings As Ascend.Windows.Forms.GradientNavigationButton
    Friend WithEvents GradientNavigationButton6 As Ascend.Windows.Forms.GradientNavigationButton
    Friend WithEvents GNBtestodbc As Ascend.Windows.Forms.GradientNavigationButton
    Friend WithEvents GBcancel As Ascend.Windows.Forms.GradientNavigationButton
End Class
