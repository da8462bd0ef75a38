<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InstallerForm2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InstallerForm))
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.LblSubtitle1 = New System.Windows.Forms.Label()
        Me.LblTitle2 = New System.Windows.Forms.Label()
        Me.LblTitle1 = New System.Windows.Forms.Label()
        Me.BtnClose = New System.Windows.Forms.Label()
        Me.BtnMinimize = New System.Windows.Forms.Label()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.BtnQuickDesktop = New System.Windows.Forms.Button()
        Me.BtnQuickDocuments = New System.Windows.Forms.Button()
        Me.BtnQuickDownloads = New System.Windows.Forms.Button()
        Me.ChkCreateShortcut = New System.Windows.Forms.CheckBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.BtnInstall = New System.Windows.Forms.Button()
        Me.LblInstallation = New System.Windows.Forms.Label()
        Me.LblSubtitle2 = New System.Windows.Forms.Label()
        Me.LblQuickinstallation = New System.Windows.Forms.Label()
        Me.LblTargetPath = New System.Windows.Forms.Label()
        Me.HeaderPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'HeaderPanel
        '
        Me.HeaderPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(24, Byte), Integer), CType(CType(27, Byte), Integer))
        Me.HeaderPanel.Controls.Add(Me.LblSubtitle1)
        Me.HeaderPanel.Controls.Add(Me.LblTitle2)
        Me.HeaderPanel.Controls.Add(Me.LblTitle1)
        Me.HeaderPanel.Controls.Add(Me.BtnClose)
        Me.HeaderPanel.Controls.Add(Me.BtnMinimize)
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.HeaderPanel.Name = "HeaderPanel"
        Me.HeaderPanel.Size = New System.Drawing.Size(517, 79)
        Me.HeaderPanel.TabIndex = 0
        '
        'LblSubtitle1
        '
        Me.LblSubtitle1.AutoSize = True
        Me.LblSubtitle1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSubtitle1.ForeColor = System.Drawing.Color.Silver
        Me.LblSubtitle1.Location = New System.Drawing.Point(63, 47)
        Me.LblSubtitle1.Name = "LblSubtitle1"
        Me.LblSubtitle1.Size = New System.Drawing.Size(168, 13)
        Me.LblSubtitle1.TabIndex = 2
        Me.LblSubtitle1.Text = "Software && Modding Solutions"
        '
        'LblTitle2
        '
        Me.LblTitle2.AutoSize = True
        Me.LblTitle2.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitle2.ForeColor = System.Drawing.Color.Silver
        Me.LblTitle2.Location = New System.Drawing.Point(59, 15)
        Me.LblTitle2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblTitle2.Name = "LblTitle2"
        Me.LblTitle2.Size = New System.Drawing.Size(190, 32)
        Me.LblTitle2.TabIndex = 1
        Me.LblTitle2.Text = "Systems Installer"
        '
        'LblTitle1
        '
        Me.LblTitle1.AutoSize = True
        Me.LblTitle1.Font = New System.Drawing.Font("Segoe UI", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.LblTitle1.Location = New System.Drawing.Point(13, 4)
        Me.LblTitle1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblTitle1.Name = "LblTitle1"
        Me.LblTitle1.Size = New System.Drawing.Size(61, 50)
        Me.LblTitle1.TabIndex = 0
        Me.LblTitle1.Text = "ZX"
        '
        'BtnClose
        '
        Me.BtnClose.AutoSize = True
        Me.BtnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnClose.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnClose.ForeColor = System.Drawing.Color.White
        Me.BtnClose.Location = New System.Drawing.Point(457, 19)
        Me.BtnClose.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(39, 37)
        Me.BtnClose.TabIndex = 4
        Me.BtnClose.Text = "✕"
        '
        'BtnMinimize
        '
        Me.BtnMinimize.AutoSize = True
        Me.BtnMinimize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnMinimize.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMinimize.ForeColor = System.Drawing.Color.White
        Me.BtnMinimize.Location = New System.Drawing.Point(409, 18)
        Me.BtnMinimize.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.BtnMinimize.Name = "BtnMinimize"
        Me.BtnMinimize.Size = New System.Drawing.Size(44, 37)
        Me.BtnMinimize.TabIndex = 3
        Me.BtnMinimize.Text = "—"
        Me.BtnMinimize.Visible = False
        '
        'BtnBrowse
        '
        Me.BtnBrowse.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.BtnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBrowse.ForeColor = System.Drawing.Color.White
        Me.BtnBrowse.Location = New System.Drawing.Point(386, 162)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(110, 28)
        Me.BtnBrowse.TabIndex = 4
        Me.BtnBrowse.Text = "Durchsuchen..."
        Me.BtnBrowse.UseVisualStyleBackColor = True
        '
        'BtnQuickDesktop
        '
        Me.BtnQuickDesktop.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.BtnQuickDesktop.FlatAppearance.BorderSize = 0
        Me.BtnQuickDesktop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnQuickDesktop.ForeColor = System.Drawing.Color.White
        Me.BtnQuickDesktop.Location = New System.Drawing.Point(22, 236)
        Me.BtnQuickDesktop.Name = "BtnQuickDesktop"
        Me.BtnQuickDesktop.Size = New System.Drawing.Size(100, 28)
        Me.BtnQuickDesktop.TabIndex = 6
        Me.BtnQuickDesktop.Text = "[ Desktop ]"
        Me.BtnQuickDesktop.UseVisualStyleBackColor = False
        '
        'BtnQuickDocuments
        '
        Me.BtnQuickDocuments.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.BtnQuickDocuments.FlatAppearance.BorderSize = 0
        Me.BtnQuickDocuments.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnQuickDocuments.ForeColor = System.Drawing.Color.White
        Me.BtnQuickDocuments.Location = New System.Drawing.Point(128, 236)
        Me.BtnQuickDocuments.Name = "BtnQuickDocuments"
        Me.BtnQuickDocuments.Size = New System.Drawing.Size(100, 28)
        Me.BtnQuickDocuments.TabIndex = 7
        Me.BtnQuickDocuments.Text = "[ Dokumente ]"
        Me.BtnQuickDocuments.UseVisualStyleBackColor = False
        '
        'BtnQuickDownloads
        '
        Me.BtnQuickDownloads.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.BtnQuickDownloads.FlatAppearance.BorderSize = 0
        Me.BtnQuickDownloads.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnQuickDownloads.ForeColor = System.Drawing.Color.White
        Me.BtnQuickDownloads.Location = New System.Drawing.Point(234, 236)
        Me.BtnQuickDownloads.Name = "BtnQuickDownloads"
        Me.BtnQuickDownloads.Size = New System.Drawing.Size(100, 28)
        Me.BtnQuickDownloads.TabIndex = 8
        Me.BtnQuickDownloads.Text = "[ Downloads ]"
        Me.BtnQuickDownloads.UseVisualStyleBackColor = False
        '
        'ChkCreateShortcut
        '
        Me.ChkCreateShortcut.AutoSize = True
        Me.ChkCreateShortcut.Checked = True
        Me.ChkCreateShortcut.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkCreateShortcut.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCreateShortcut.ForeColor = System.Drawing.Color.White
        Me.ChkCreateShortcut.Location = New System.Drawing.Point(22, 281)
        Me.ChkCreateShortcut.Name = "ChkCreateShortcut"
        Me.ChkCreateShortcut.Size = New System.Drawing.Size(232, 24)
        Me.ChkCreateShortcut.TabIndex = 9
        Me.ChkCreateShortcut.Text = "Desktop-Verknüpfung erstellen"
        Me.ChkCreateShortcut.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(22, 348)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(474, 16)
        Me.ProgressBar1.TabIndex = 11
        '
        'LblStatus
        '
        Me.LblStatus.AutoSize = True
        Me.LblStatus.ForeColor = System.Drawing.Color.Gray
        Me.LblStatus.Location = New System.Drawing.Point(19, 326)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(138, 17)
        Me.LblStatus.TabIndex = 10
        Me.LblStatus.Text = "Bereit zur Installation..."
        '
        'BtnInstall
        '
        Me.BtnInstall.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.BtnInstall.FlatAppearance.BorderSize = 0
        Me.BtnInstall.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnInstall.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnInstall.ForeColor = System.Drawing.Color.White
        Me.BtnInstall.Location = New System.Drawing.Point(286, 383)
        Me.BtnInstall.Name = "BtnInstall"
        Me.BtnInstall.Size = New System.Drawing.Size(210, 30)
        Me.BtnInstall.TabIndex = 12
        Me.BtnInstall.Text = "Jetzt installieren && starten"
        Me.BtnInstall.UseVisualStyleBackColor = False
        '
        'LblInstallation
        '
        Me.LblInstallation.AutoSize = True
        Me.LblInstallation.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInstallation.ForeColor = System.Drawing.Color.White
        Me.LblInstallation.Location = New System.Drawing.Point(17, 131)
        Me.LblInstallation.Name = "LblInstallation"
        Me.LblInstallation.Size = New System.Drawing.Size(217, 25)
        Me.LblInstallation.TabIndex = 2
        Me.LblInstallation.Text = "Installationspfad wählen"
        '
        'LblSubtitle2
        '
        Me.LblSubtitle2.AutoSize = True
        Me.LblSubtitle2.ForeColor = System.Drawing.Color.Gray
        Me.LblSubtitle2.Location = New System.Drawing.Point(19, 97)
        Me.LblSubtitle2.Name = "LblSubtitle2"
        Me.LblSubtitle2.Size = New System.Drawing.Size(225, 17)
        Me.LblSubtitle2.TabIndex = 1
        Me.LblSubtitle2.Text = "SOFTWARE && MODDING SOLUTIONS"
        '
        'LblQuickinstallation
        '
        Me.LblQuickinstallation.AutoSize = True
        Me.LblQuickinstallation.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblQuickinstallation.ForeColor = System.Drawing.Color.White
        Me.LblQuickinstallation.Location = New System.Drawing.Point(17, 205)
        Me.LblQuickinstallation.Name = "LblQuickinstallation"
        Me.LblQuickinstallation.Size = New System.Drawing.Size(113, 25)
        Me.LblQuickinstallation.TabIndex = 5
        Me.LblQuickinstallation.Text = "Schnellwahl"
        '
        'LblTargetPath
        '
        Me.LblTargetPath.AutoEllipsis = True
        Me.LblTargetPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.LblTargetPath.ForeColor = System.Drawing.Color.Gray
        Me.LblTargetPath.Location = New System.Drawing.Point(22, 162)
        Me.LblTargetPath.Name = "LblTargetPath"
        Me.LblTargetPath.Size = New System.Drawing.Size(358, 28)
        Me.LblTargetPath.TabIndex = 3
        Me.LblTargetPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblTargetPath.UseMnemonic = False
        '
        'InstallerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(517, 438)
        Me.Controls.Add(Me.LblTargetPath)
        Me.Controls.Add(Me.LblQuickinstallation)
        Me.Controls.Add(Me.LblSubtitle2)
        Me.Controls.Add(Me.LblInstallation)
        Me.Controls.Add(Me.BtnInstall)
        Me.Controls.Add(Me.LblStatus)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.ChkCreateShortcut)
        Me.Controls.Add(Me.BtnQuickDownloads)
        Me.Controls.Add(Me.BtnQuickDocuments)
        Me.Controls.Add(Me.BtnQuickDesktop)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.HeaderPanel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "InstallerForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "InstallerForm"
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents HeaderPanel As Panel
    Friend WithEvents LblTitle2 As Label
    Friend WithEvents BtnClose As Label
    Friend WithEvents BtnMinimize As Label
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents LblInstallation As Label
    Friend WithEvents LblSubtitle1 As Label
    Friend WithEvents LblTitle1 As Label
    Friend WithEvents LblSubtitle2 As Label
    Friend WithEvents LblQuickinstallation As Label
    Friend WithEvents BtnBrowse As Button
    Friend WithEvents BtnQuickDesktop As Button
    Friend WithEvents BtnQuickDocuments As Button
    Friend WithEvents BtnQuickDownloads As Button
    Friend WithEvents BtnInstall As Button
    Friend WithEvents ChkCreateShortcut As CheckBox
    Friend WithEvents LblStatus As Label
    Friend WithEvents LblTargetPath As Label
End Class
