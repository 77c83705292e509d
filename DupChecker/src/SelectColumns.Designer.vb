<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectColumns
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
        Me.TLPheader = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TLPcolumns = New System.Windows.Forms.TableLayoutPanel()
        Me.GNBsavesettings = New Ascend.Windows.Forms.GradientNavigationButton()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LBinfo
        '
        Me.LBinfo.AutoSize = True
        Me.LBinfo.Location = New System.Drawing.Point(13, 9)
        Me.LBinfo.Name = "LBinfo"
        Me.LBinfo.TabIndex = 0
        Me.LBinfo.Text = "Tick the columns to search (or to match on only, or to filter by only, with a filter such as A* or ##1), and those to display in the results."
        '
        'TLPheader
        '
        Me.TLPheader.ColumnCount = 7
        Me.TLPheader.Location = New System.Drawing.Point(13, 32)
        Me.TLPheader.Name = "TLPheader"
        Me.TLPheader.RowCount = 1
        Me.TLPheader.Size = New System.Drawing.Size(760, 22)
        Me.TLPheader.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.TLPcolumns)
        Me.Panel1.Location = New System.Drawing.Point(13, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(780, 400)
        Me.Panel1.TabIndex = 2
        '
        'TLPcolumns
        '
        Me.TLPcolumns.AutoSize = True
        Me.TLPcolumns.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TLPcolumns.ColumnCount = 7
        Me.TLPcolumns.Location = New System.Drawing.Point(0, 0)
        Me.TLPcolumns.Name = "TLPcolumns"
        Me.TLPcolumns.TabIndex = 0
        '
        'GNBsavesettings
        '
        Me.GNBsavesettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GNBsavesettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GNBsavesettings.GradientLowColor = System.Drawing.SystemColors.Highlight
        Me.GNBsavesettings.Location = New System.Drawing.Point(13, 466)
        Me.GNBsavesettings.Name = "GNBsavesettings"
        Me.GNBsavesettings.Size = New System.Drawing.Size(780, 26)
        Me.GNBsavesettings.StayActiveAfterClick = False
        Me.GNBsavesettings.TabIndex = 3
        Me.GNBsavesettings.Text = "SAVE COLUMNS AND CONTINUE"
        Me.GNBsavesettings.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SelectColumns
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(806, 504)
        Me.Controls.Add(Me.GNBsavesettings)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TLPheader)
        Me.Controls.Add(Me.LBinfo)
        Me.Name = "SelectColumns"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select columns"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBinfo As System.Windows.Forms.Label
    Friend WithEvents TLPheader As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TLPcolumns As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GNBsavesettings As Ascend.Windows.Forms.GradientNavigationButton
End Class
