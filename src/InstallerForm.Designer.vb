<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class InstallerForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InstallerForm))
        Me.pgrStatus = New System.Windows.Forms.ProgressBar()
        Me.ChkCreateShortcut = New System.Windows.Forms.CheckBox()
        Me.chkDeleteInstaller = New System.Windows.Forms.CheckBox()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.TxtTargetPath = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.BtnQuickDownloads = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.BtnQuickDocuments = New System.Windows.Forms.ToolStripButton()
        Me.BtnQuickDesktop = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.BtnInstall = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LblVersion = New System.Windows.Forms.Label()
        Me.LblAppName = New System.Windows.Forms.Label()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel4.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        Me.SuspendLayout()
        '
        'pgrStatus
        '
        Me.pgrStatus.Location = New System.Drawing.Point(6, 55)
        Me.pgrStatus.Name = "pgrStatus"
        Me.pgrStatus.Size = New System.Drawing.Size(339, 14)
        Me.pgrStatus.TabIndex = 2
        '
        'ChkCreateShortcut
        '
        Me.ChkCreateShortcut.AutoSize = True
        Me.ChkCreateShortcut.Checked = True
        Me.ChkCreateShortcut.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkCreateShortcut.Location = New System.Drawing.Point(7, 44)
        Me.ChkCreateShortcut.Name = "ChkCreateShortcut"
        Me.ChkCreateShortcut.Size = New System.Drawing.Size(189, 19)
        Me.ChkCreateShortcut.TabIndex = 1
        Me.ChkCreateShortcut.Text = "Desktop-Verknüpfung erstellen"
        Me.ChkCreateShortcut.UseVisualStyleBackColor = True
        '
        'chkDeleteInstaller
        '
        Me.chkDeleteInstaller.AutoSize = True
        Me.chkDeleteInstaller.Checked = True
        Me.chkDeleteInstaller.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDeleteInstaller.Location = New System.Drawing.Point(7, 66)
        Me.chkDeleteInstaller.Name = "chkDeleteInstaller"
        Me.chkDeleteInstaller.Size = New System.Drawing.Size(318, 19)
        Me.chkDeleteInstaller.TabIndex = 2
        Me.chkDeleteInstaller.Text = "Das Installationsprogramm im Anschluss selbst löschen"
        Me.chkDeleteInstaller.UseVisualStyleBackColor = True
        '
        'LblStatus
        '
        Me.LblStatus.AutoEllipsis = True
        Me.LblStatus.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LblStatus.Location = New System.Drawing.Point(3, 40)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(342, 13)
        Me.LblStatus.TabIndex = 1
        Me.LblStatus.Text = "Bereit zur Installation..."
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.LblStatus)
        Me.Panel4.Controls.Add(Me.ToolStrip4)
        Me.Panel4.Controls.Add(Me.pgrStatus)
        Me.Panel4.Location = New System.Drawing.Point(3, 236)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(355, 78)
        Me.Panel4.TabIndex = 5
        '
        'ToolStrip4
        '
        Me.ToolStrip4.AutoSize = False
        Me.ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel6})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip4.Size = New System.Drawing.Size(351, 38)
        Me.ToolStrip4.TabIndex = 0
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel6.Margin = New System.Windows.Forms.Padding(5, 5, 0, 5)
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(131, 28)
        Me.ToolStripLabel6.Text = "Installationsfortschritt"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.ToolStrip3)
        Me.Panel3.Controls.Add(Me.ChkCreateShortcut)
        Me.Panel3.Controls.Add(Me.chkDeleteInstaller)
        Me.Panel3.Location = New System.Drawing.Point(3, 141)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(355, 92)
        Me.Panel3.TabIndex = 4
        '
        'ToolStrip3
        '
        Me.ToolStrip3.AutoSize = False
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel5})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip3.Size = New System.Drawing.Size(351, 38)
        Me.ToolStrip3.TabIndex = 0
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel5.Margin = New System.Windows.Forms.Padding(5, 5, 0, 5)
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(54, 28)
        Me.ToolStripLabel5.Text = "Optional"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.BtnBrowse)
        Me.Panel2.Controls.Add(Me.TxtTargetPath)
        Me.Panel2.Controls.Add(Me.ToolStrip1)
        Me.Panel2.Location = New System.Drawing.Point(3, 60)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(355, 78)
        Me.Panel2.TabIndex = 3
        '
        'BtnBrowse
        '
        Me.BtnBrowse.Image = My.Resources.Resources.ordner_suche
        Me.BtnBrowse.Location = New System.Drawing.Point(317, 43)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(28, 28)
        Me.BtnBrowse.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.BtnBrowse, "Ordner wählen")
        Me.BtnBrowse.UseVisualStyleBackColor = True
        '
        'TxtTargetPath
        '
        Me.TxtTargetPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtTargetPath.Location = New System.Drawing.Point(6, 45)
        Me.TxtTargetPath.Name = "TxtTargetPath"
        Me.TxtTargetPath.ReadOnly = True
        Me.TxtTargetPath.Size = New System.Drawing.Size(308, 23)
        Me.TxtTargetPath.TabIndex = 1
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.BtnQuickDownloads, Me.ToolStripSeparator1, Me.ToolStripLabel3, Me.BtnQuickDocuments, Me.BtnQuickDesktop})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(351, 38)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel2.Margin = New System.Windows.Forms.Padding(5, 5, 0, 5)
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(141, 28)
        Me.ToolStripLabel2.Text = "Installationspfad wählen"
        '
        'BtnQuickDownloads
        '
        Me.BtnQuickDownloads.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.BtnQuickDownloads.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnQuickDownloads.Image = My.Resources.Resources.ordner_downloads
        Me.BtnQuickDownloads.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnQuickDownloads.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnQuickDownloads.Margin = New System.Windows.Forms.Padding(0, 5, 5, 5)
        Me.BtnQuickDownloads.Name = "BtnQuickDownloads"
        Me.BtnQuickDownloads.Size = New System.Drawing.Size(28, 28)
        Me.BtnQuickDownloads.ToolTipText = "Downloads"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 38)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStripLabel3.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(70, 28)
        Me.ToolStripLabel3.Text = "Schnellwahl"
        '
        'BtnQuickDocuments
        '
        Me.BtnQuickDocuments.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.BtnQuickDocuments.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnQuickDocuments.Image = My.Resources.Resources.ordner_dokumente
        Me.BtnQuickDocuments.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnQuickDocuments.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnQuickDocuments.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.BtnQuickDocuments.Name = "BtnQuickDocuments"
        Me.BtnQuickDocuments.Size = New System.Drawing.Size(28, 28)
        Me.BtnQuickDocuments.Text = "ToolStripButton2"
        Me.BtnQuickDocuments.ToolTipText = "Dokumente"
        '
        'BtnQuickDesktop
        '
        Me.BtnQuickDesktop.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.BtnQuickDesktop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnQuickDesktop.Image = My.Resources.Resources.ordner_desktop
        Me.BtnQuickDesktop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnQuickDesktop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnQuickDesktop.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.BtnQuickDesktop.Name = "BtnQuickDesktop"
        Me.BtnQuickDesktop.Size = New System.Drawing.Size(28, 28)
        Me.BtnQuickDesktop.ToolTipText = "Desktop"
        '
        'ToolStrip5
        '
        Me.ToolStrip5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip5.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BtnInstall})
        Me.ToolStrip5.Location = New System.Drawing.Point(0, 324)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip5.Size = New System.Drawing.Size(371, 38)
        Me.ToolStrip5.TabIndex = 1
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'BtnInstall
        '
        Me.BtnInstall.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.BtnInstall.AutoToolTip = False
        Me.BtnInstall.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnInstall.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnInstall.Image = My.Resources.Resources.ok
        Me.BtnInstall.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnInstall.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnInstall.Margin = New System.Windows.Forms.Padding(0, 5, 5, 5)
        Me.BtnInstall.Name = "BtnInstall"
        Me.BtnInstall.Size = New System.Drawing.Size(200, 28)
        Me.BtnInstall.Text = "Jetzt installieren && starten"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.Panel4)
        Me.Panel5.Controls.Add(Me.LblVersion)
        Me.Panel5.Controls.Add(Me.Panel3)
        Me.Panel5.Controls.Add(Me.LblAppName)
        Me.Panel5.Controls.Add(Me.Panel2)
        Me.Panel5.Controls.Add(Me.ToolStrip6)
        Me.Panel5.Location = New System.Drawing.Point(4, 4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(364, 320)
        Me.Panel5.TabIndex = 0
        '
        'LblVersion
        '
        Me.LblVersion.AutoSize = True
        Me.LblVersion.BackColor = System.Drawing.Color.White
        Me.LblVersion.Location = New System.Drawing.Point(62, 32)
        Me.LblVersion.Name = "LblVersion"
        Me.LblVersion.Size = New System.Drawing.Size(170, 15)
        Me.LblVersion.TabIndex = 2
        Me.LblVersion.Text = "Software && Modding Solutions"
        '
        'LblAppName
        '
        Me.LblAppName.AutoSize = True
        Me.LblAppName.BackColor = System.Drawing.Color.White
        Me.LblAppName.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAppName.Location = New System.Drawing.Point(62, 7)
        Me.LblAppName.Name = "LblAppName"
        Me.LblAppName.Size = New System.Drawing.Size(226, 25)
        Me.LblAppName.TabIndex = 1
        Me.LblAppName.Text = "jaegerTool® Installation"
        '
        'ToolStrip6
        '
        Me.ToolStrip6.BackColor = System.Drawing.Color.White
        Me.ToolStrip6.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel7, Me.ToolStripSeparator4})
        Me.ToolStrip6.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip6.Size = New System.Drawing.Size(360, 58)
        Me.ToolStrip6.TabIndex = 0
        Me.ToolStrip6.Text = "ToolStrip6"
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripLabel7.Image = CType(resources.GetObject("ToolStripLabel7.Image"), System.Drawing.Image)
        Me.ToolStripLabel7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripLabel7.Margin = New System.Windows.Forms.Padding(5, 5, 3, 5)
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        Me.ToolStripLabel7.Size = New System.Drawing.Size(48, 48)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 58)
        '
        'InstallerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(371, 362)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.ToolStrip5)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(387, 401)
        Me.MinimumSize = New System.Drawing.Size(387, 401)
        Me.Name = "InstallerForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "jaegerTool® Installation v1.0.0.0"
        Me.Panel4.ResumeLayout(False)
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pgrStatus As ProgressBar
    Friend WithEvents ChkCreateShortcut As CheckBox
    Friend WithEvents chkDeleteInstaller As CheckBox
    Friend WithEvents LblStatus As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents TxtTargetPath As TextBox
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripLabel2 As ToolStripLabel
    Friend WithEvents BtnQuickDownloads As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As ToolStripLabel
    Friend WithEvents BtnQuickDocuments As ToolStripButton
    Friend WithEvents BtnQuickDesktop As ToolStripButton
    Friend WithEvents BtnBrowse As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents ToolStrip3 As ToolStrip
    Friend WithEvents ToolStripLabel5 As ToolStripLabel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents ToolStrip4 As ToolStrip
    Friend WithEvents ToolStripLabel6 As ToolStripLabel
    Friend WithEvents ToolStrip5 As ToolStrip
    Friend WithEvents BtnInstall As ToolStripButton
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Panel5 As Panel
    Friend WithEvents LblVersion As Label
    Friend WithEvents LblAppName As Label
    Friend WithEvents ToolStrip6 As ToolStrip
    Friend WithEvents ToolStripLabel7 As ToolStripLabel
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
End Class
