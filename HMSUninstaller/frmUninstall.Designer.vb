<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUninstall
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUninstall))
        Me.pbUninstaller = New System.Windows.Forms.ProgressBar
        Me.lblStatus = New System.Windows.Forms.Label
        Me.tmrUninstaller = New System.Windows.Forms.Timer(Me.components)
        Me.pbxOK = New System.Windows.Forms.PictureBox
        Me.EntryTheme1 = New Skinner.EntryTheme
        CType(Me.pbxOK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbUninstaller
        '
        Me.pbUninstaller.ForeColor = System.Drawing.Color.ForestGreen
        Me.pbUninstaller.Location = New System.Drawing.Point(12, 89)
        Me.pbUninstaller.Maximum = 500
        Me.pbUninstaller.Name = "pbUninstaller"
        Me.pbUninstaller.Size = New System.Drawing.Size(307, 26)
        Me.pbUninstaller.TabIndex = 1
        Me.pbUninstaller.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Black
        Me.lblStatus.Location = New System.Drawing.Point(12, 58)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(245, 18)
        Me.lblStatus.TabIndex = 15
        Me.lblStatus.Text = "Uninstalling Hotel Management System ..."
        Me.lblStatus.Visible = False
        '
        'tmrUninstaller
        '
        Me.tmrUninstaller.Interval = 1000
        '
        'pbxOK
        '
        Me.pbxOK.Enabled = False
        Me.pbxOK.Image = CType(resources.GetObject("pbxOK.Image"), System.Drawing.Image)
        Me.pbxOK.Location = New System.Drawing.Point(88, 148)
        Me.pbxOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pbxOK.Name = "pbxOK"
        Me.pbxOK.Size = New System.Drawing.Size(111, 30)
        Me.pbxOK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbxOK.TabIndex = 16
        Me.pbxOK.TabStop = False
        '
        'EntryTheme1
        '
        Me.EntryTheme1.BackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.EntryTheme1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EntryTheme1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryTheme1.Location = New System.Drawing.Point(0, 0)
        Me.EntryTheme1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.EntryTheme1.Name = "EntryTheme1"
        Me.EntryTheme1.Size = New System.Drawing.Size(331, 204)
        Me.EntryTheme1.TabIndex = 0
        Me.EntryTheme1.ToolTipText = Nothing
        Me.EntryTheme1.ToolTipTitle = Nothing
        '
        'frmUninstall
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(331, 204)
        Me.Controls.Add(Me.pbxOK)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.pbUninstaller)
        Me.Controls.Add(Me.EntryTheme1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmUninstall"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Uninstall Hotel Management System"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), _
                                                           CType(CType(121, Byte), Integer), _
                                                           CType(CType(121, Byte), Integer))
        CType(Me.pbxOK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbUninstaller As System.Windows.Forms.ProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents tmrUninstaller As System.Windows.Forms.Timer
    Friend WithEvents pbxOK As System.Windows.Forms.PictureBox
    Friend WithEvents EntryTheme1 As Skinner.EntryTheme

End Class
