<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Theme
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Theme))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pbxShowHelp = New System.Windows.Forms.PictureBox()
        Me.pbxHelp = New System.Windows.Forms.PictureBox()
        Me.pbxSupport = New System.Windows.Forms.PictureBox()
        Me.pbxOptions = New System.Windows.Forms.PictureBox()
        Me.pbxReport = New System.Windows.Forms.PictureBox()
        Me.pbxHome = New System.Windows.Forms.PictureBox()
        Me.pbxClose = New System.Windows.Forms.PictureBox()
        Me.pbxMinimize = New System.Windows.Forms.PictureBox()
        Me.cmsForm = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiHome = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiSupport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiMinimize = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.pbxIcon = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.pbxShowHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxSupport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxHome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMinimize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsForm.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.pbxIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip
        '
        Me.ToolTip.IsBalloon = True
        Me.ToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'pbxShowHelp
        '
        Me.pbxShowHelp.BackColor = System.Drawing.Color.White
        Me.pbxShowHelp.Image = CType(resources.GetObject("pbxShowHelp.Image"), System.Drawing.Image)
        Me.pbxShowHelp.Location = New System.Drawing.Point(501, 6)
        Me.pbxShowHelp.Name = "pbxShowHelp"
        Me.pbxShowHelp.Size = New System.Drawing.Size(21, 22)
        Me.pbxShowHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxShowHelp.TabIndex = 7
        Me.pbxShowHelp.TabStop = False
        Me.ToolTip.SetToolTip(Me.pbxShowHelp, "Test")
        Me.pbxShowHelp.WaitOnLoad = True
        '
        'pbxHelp
        '
        Me.pbxHelp.Image = My.Resources.Resources.help
        Me.pbxHelp.Location = New System.Drawing.Point(18, 220)
        Me.pbxHelp.Name = "pbxHelp"
        Me.pbxHelp.Size = New System.Drawing.Size(130, 33)
        Me.pbxHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxHelp.TabIndex = 19
        Me.pbxHelp.TabStop = False
        Me.ToolTip.SetToolTip(Me.pbxHelp, "Click here to view the Help.")
        '
        'pbxSupport
        '
        Me.pbxSupport.Image = My.Resources.Resources.support
        Me.pbxSupport.Location = New System.Drawing.Point(18, 181)
        Me.pbxSupport.Name = "pbxSupport"
        Me.pbxSupport.Size = New System.Drawing.Size(130, 33)
        Me.pbxSupport.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxSupport.TabIndex = 18
        Me.pbxSupport.TabStop = False
        Me.ToolTip.SetToolTip(Me.pbxSupport, "Click here to view the Support.")
        '
        'pbxOptions
        '
        Me.pbxOptions.Image = My.Resources.Resources.options
        Me.pbxOptions.Location = New System.Drawing.Point(18, 142)
        Me.pbxOptions.Name = "pbxOptions"
        Me.pbxOptions.Size = New System.Drawing.Size(130, 33)
        Me.pbxOptions.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxOptions.TabIndex = 17
        Me.pbxOptions.TabStop = False
        Me.ToolTip.SetToolTip(Me.pbxOptions, "Click here to view the Options.")
        '
        'pbxReport
        '
        Me.pbxReport.Image = My.Resources.Resources.reports
        Me.pbxReport.Location = New System.Drawing.Point(18, 103)
        Me.pbxReport.Name = "pbxReport"
        Me.pbxReport.Size = New System.Drawing.Size(130, 33)
        Me.pbxReport.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxReport.TabIndex = 16
        Me.pbxReport.TabStop = False
        Me.ToolTip.SetToolTip(Me.pbxReport, "Click here to view Reports.")
        '
        'pbxHome
        '
        Me.pbxHome.Image = My.Resources.Resources.home
        Me.pbxHome.Location = New System.Drawing.Point(18, 64)
        Me.pbxHome.Name = "pbxHome"
        Me.pbxHome.Size = New System.Drawing.Size(130, 33)
        Me.pbxHome.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxHome.TabIndex = 15
        Me.pbxHome.TabStop = False
        Me.ToolTip.SetToolTip(Me.pbxHome, "Click here to go to Home.")
        '
        'pbxClose
        '
        Me.pbxClose.Image = My.Resources.Resources.close
        Me.pbxClose.Location = New System.Drawing.Point(481, -1)
        Me.pbxClose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pbxClose.Name = "pbxClose"
        Me.pbxClose.Size = New System.Drawing.Size(42, 19)
        Me.pbxClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxClose.TabIndex = 5
        Me.pbxClose.TabStop = False
        Me.ToolTip.SetToolTip(Me.pbxClose, "Close this screen.")
        '
        'pbxMinimize
        '
        Me.pbxMinimize.Image = My.Resources.Resources.minimize
        Me.pbxMinimize.Location = New System.Drawing.Point(440, -1)
        Me.pbxMinimize.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pbxMinimize.Name = "pbxMinimize"
        Me.pbxMinimize.Size = New System.Drawing.Size(42, 19)
        Me.pbxMinimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxMinimize.TabIndex = 4
        Me.pbxMinimize.TabStop = False
        Me.ToolTip.SetToolTip(Me.pbxMinimize, "Minimize this screen.")
        '
        'cmsForm
        '
        Me.cmsForm.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsForm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiHome, Me.ToolStripSeparator1, Me.tsmiReports, Me.ToolStripSeparator2, Me.tsmiOptions, Me.ToolStripSeparator3, Me.tsmiSupport, Me.ToolStripSeparator4, Me.tsmiHelp, Me.ToolStripSeparator5, Me.tsmiMinimize, Me.ToolStripSeparator6, Me.tsmiClose, Me.ToolStripSeparator7})
        Me.cmsForm.Name = "ContextMenuStrip1"
        Me.cmsForm.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.cmsForm.Size = New System.Drawing.Size(126, 200)
        '
        'tsmiHome
        '
        Me.tsmiHome.Image = My.Resources.Resources.tsmi_home
        Me.tsmiHome.Name = "tsmiHome"
        Me.tsmiHome.Size = New System.Drawing.Size(125, 22)
        Me.tsmiHome.Text = "Home"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(122, 6)
        '
        'tsmiReports
        '
        Me.tsmiReports.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsmiReports.Image = My.Resources.Resources.tsmi_reports
        Me.tsmiReports.Name = "tsmiReports"
        Me.tsmiReports.Size = New System.Drawing.Size(125, 22)
        Me.tsmiReports.Text = "Reports"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(122, 6)
        '
        'tsmiOptions
        '
        Me.tsmiOptions.Image = My.Resources.Resources.tsmi_options
        Me.tsmiOptions.Name = "tsmiOptions"
        Me.tsmiOptions.Size = New System.Drawing.Size(125, 22)
        Me.tsmiOptions.Text = "Options"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(122, 6)
        '
        'tsmiSupport
        '
        Me.tsmiSupport.Image = My.Resources.Resources.tsmi_support
        Me.tsmiSupport.Name = "tsmiSupport"
        Me.tsmiSupport.Size = New System.Drawing.Size(125, 22)
        Me.tsmiSupport.Text = "Support"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(122, 6)
        '
        'tsmiHelp
        '
        Me.tsmiHelp.Image = CType(resources.GetObject("tsmiHelp.Image"), System.Drawing.Image)
        Me.tsmiHelp.Name = "tsmiHelp"
        Me.tsmiHelp.Size = New System.Drawing.Size(125, 22)
        Me.tsmiHelp.Text = "Help"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(122, 6)
        '
        'tsmiMinimize
        '
        Me.tsmiMinimize.Image = My.Resources.Resources.tsmi_minimize
        Me.tsmiMinimize.Name = "tsmiMinimize"
        Me.tsmiMinimize.Size = New System.Drawing.Size(125, 22)
        Me.tsmiMinimize.Text = "Minimize"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(122, 6)
        '
        'tsmiClose
        '
        Me.tsmiClose.Image = My.Resources.Resources.tsmi_close
        Me.tsmiClose.Name = "tsmiClose"
        Me.tsmiClose.Size = New System.Drawing.Size(125, 22)
        Me.tsmiClose.Text = "Close"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(122, 6)
        '
        'Panel5
        '
        Me.Panel5.BackgroundImage = My.Resources.Resources.bodyright
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel5.Controls.Add(Me.pbxShowHelp)
        Me.Panel5.Location = New System.Drawing.Point(153, 24)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(530, 384)
        Me.Panel5.TabIndex = 8
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = My.Resources.Resources.bodyleft
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.Controls.Add(Me.pbxHelp)
        Me.Panel4.Controls.Add(Me.pbxSupport)
        Me.Panel4.Controls.Add(Me.pbxOptions)
        Me.Panel4.Controls.Add(Me.pbxReport)
        Me.Panel4.Controls.Add(Me.pbxHome)
        Me.Panel4.Controls.Add(Me.pbxIcon)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(154, 408)
        Me.Panel4.TabIndex = 7
        '
        'pbxIcon
        '
        Me.pbxIcon.ContextMenuStrip = Me.cmsForm
        Me.pbxIcon.Image = My.Resources.Resources.parental_logo
        Me.pbxIcon.Location = New System.Drawing.Point(7, 10)
        Me.pbxIcon.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pbxIcon.Name = "pbxIcon"
        Me.pbxIcon.Size = New System.Drawing.Size(35, 32)
        Me.pbxIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxIcon.TabIndex = 4
        Me.pbxIcon.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.top
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.pbxClose)
        Me.Panel1.Controls.Add(Me.pbxMinimize)
        Me.Panel1.Location = New System.Drawing.Point(154, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(529, 26)
        Me.Panel1.TabIndex = 1
        '
        'Theme
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.ContextMenuStrip = Me.cmsForm
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "Theme"
        Me.Size = New System.Drawing.Size(683, 408)
        CType(Me.pbxShowHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxSupport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxHome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMinimize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsForm.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.pbxIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pbxClose As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMinimize As System.Windows.Forms.PictureBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents pbxIcon As System.Windows.Forms.PictureBox
    Friend WithEvents pbxHelp As System.Windows.Forms.PictureBox
    Friend WithEvents pbxSupport As System.Windows.Forms.PictureBox
    Friend WithEvents pbxOptions As System.Windows.Forms.PictureBox
    Friend WithEvents pbxReport As System.Windows.Forms.PictureBox
    Friend WithEvents pbxHome As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents cmsForm As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiHome As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiSupport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiMinimize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents pbxShowHelp As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator

End Class
