<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdvancedOptions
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
        Me.LBinfo = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TLPoptions = New System.Windows.Forms.TableLayoutPanel()
        Me.LBreportinginterval = New System.Windows.Forms.Label()
        Me.NUDreportinginterval = New System.Windows.Forms.NumericUpDown()
        Me.GNBsavesettings = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.Panel1.SuspendLayout()
        CType(Me.NUDreportinginterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LBinfo
        '
        Me.LBinfo.Location = New System.Drawing.Point(13, 9)
        Me.LBinfo.Size = New System.Drawing.Size(990, 32)
        Me.LBinfo.Name = "LBinfo"
        Me.LBinfo.TabIndex = 0
        Me.LBinfo.Text = "How each selected column is cleaned before it is compared. A positive number of matching characters requires that many equal first characters; a negative one leaves out records whose first characters are equal."
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.TLPoptions)
        Me.Panel1.Location = New System.Drawing.Point(13, 48)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(990, 300)
        Me.Panel1.TabIndex = 1
        '
        'TLPoptions
        '
        Me.TLPoptions.AutoSize = True
        Me.TLPoptions.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLPoptions.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Single
        Me.TLPoptions.Location = New System.Drawing.Point(0, 0)
        Me.TLPoptions.Name = "TLPoptions"
        Me.TLPoptions.TabIndex = 0
        '
        'LBreportinginterval
        '
        Me.LBreportinginterval.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LBreportinginterval.AutoSize = True
        Me.LBreportinginterval.Location = New System.Drawing.Point(13, 362)
        Me.LBreportinginterval.Name = "LBreportinginterval"
        Me.LBreportinginterval.TabIndex = 2
        Me.LBreportinginterval.Text = "Report progress every (records):"
        '
        'NUDreportinginterval
        '
        Me.NUDreportinginterval.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUDreportinginterval.Location = New System.Drawing.Point(200, 360)
        Me.NUDreportinginterval.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUDreportinginterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDreportinginterval.Name = "NUDreportinginterval"
        Me.NUDreportinginterval.Size = New System.Drawing.Size(90, 20)
        Me.NUDreportinginterval.TabIndex = 3
        Me.NUDreportinginterval.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'GNBsavesettings
        '
        Me.GNBsavesettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBsavesettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBsavesettings.GradientLowColor = System.Drawing.SystemColors.Highlight
        Me.GNBsavesettings.Location = New System.Drawing.Point(13, 392)
        Me.GNBsavesettings.Name = "GNBsavesettings"
        Me.GNBsavesettings.Size = New System.Drawing.Size(990, 26)
        Me.GNBsavesettings.StayActiveAfterClick = False
        Me.GNBsavesettings.TabIndex = 4
        Me.GNBsavesettings.Text = "SAVE OPTIONS"
        Me.GNBsavesettings.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AdvancedOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(1016, 430)
        Me.Controls.Add(Me.GNBsavesettings)
        Me.Controls.Add(Me.NUDreportinginterval)
        Me.Controls.Add(Me.LBreportinginterval)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LBinfo)
        Me.Name = "AdvancedOptions"
        Me.Text = "Advanced options"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NUDreportinginterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBinfo As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TLPoptions As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LBreportinginterval As System.Windows.Forms.Label
    Friend WithEvents NUDreportinginterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents GNBsavesettings As Ascend.Windows.Forms.GradientNavigationButton
End Class
