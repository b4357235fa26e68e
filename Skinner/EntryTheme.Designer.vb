<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EntryTheme
    Inherits System.Windows.Forms.UserControl

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EntryTheme))
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.pbxShowHelp = New System.Windows.Forms.PictureBox
        Me.pbxClose = New System.Windows.Forms.PictureBox
        Me.pbxMinimize = New System.Windows.Forms.PictureBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel5.SuspendLayout()
        CType(Me.pbxShowHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMinimize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.BackgroundImage = CType(resources.GetObject("Panel5.BackgroundImage"), System.Drawing.Image)
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel5.Controls.Add(Me.pbxShowHelp)
        Me.Panel5.Controls.Add(Me.pbxClose)
        Me.Panel5.Controls.Add(Me.pbxMinimize)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(530, 500)
        Me.Panel5.TabIndex = 11
        '
        'pbxShowHelp
        '
        Me.pbxShowHelp.BackColor = System.Drawing.Color.White
        Me.pbxShowHelp.Image = CType(resources.GetObject("pbxShowHelp.Image"), System.Drawing.Image)
        Me.pbxShowHelp.Location = New System.Drawing.Point(502, 34)
        Me.pbxShowHelp.Name = "pbxShowHelp"
        Me.pbxShowHelp.Size = New System.Drawing.Size(19, 19)
        Me.pbxShowHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxShowHelp.TabIndex = 8
        Me.pbxShowHelp.TabStop = False
        Me.ToolTip.SetToolTip(Me.pbxShowHelp, "Test")
        Me.pbxShowHelp.WaitOnLoad = True
        '
        'pbxClose
        '
        Me.pbxClose.Image = My.Resources.Resources.close
        Me.pbxClose.Location = New System.Drawing.Point(484, 0)
        Me.pbxClose.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.pbxClose.Name = "pbxClose"
        Me.pbxClose.Size = New System.Drawing.Size(42, 19)
        Me.pbxClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxClose.TabIndex = 7
        Me.pbxClose.TabStop = False
        Me.ToolTip.SetToolTip(Me.pbxClose, "Close this screen.")
        '
        'pbxMinimize
        '
        Me.pbxMinimize.Image = My.Resources.Resources.minimize
        Me.pbxMinimize.Location = New System.Drawing.Point(442, 0)
        Me.pbxMinimize.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.pbxMinimize.Name = "pbxMinimize"
        Me.pbxMinimize.Size = New System.Drawing.Size(42, 19)
        Me.pbxMinimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxMinimize.TabIndex = 6
        Me.pbxMinimize.TabStop = False
        Me.ToolTip.SetToolTip(Me.pbxMinimize, "Minimize this screen.")
        '
        'ToolTip
        '
        Me.ToolTip.IsBalloon = True
        Me.ToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'EntryTheme
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Controls.Add(Me.Panel5)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "EntryTheme"
        Me.Size = New System.Drawing.Size(530, 500)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.pbxShowHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMinimize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Panel5 As System.Windows.Forms.Panel
    Public WithEvents pbxClose As System.Windows.Forms.PictureBox
    Public WithEvents pbxMinimize As System.Windows.Forms.PictureBox
    Public WithEvents ToolTip As System.Windows.Forms.ToolTip
    Public WithEvents pbxShowHelp As System.Windows.Forms.PictureBox
End Class
