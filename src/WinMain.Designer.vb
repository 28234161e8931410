Partial Class WinMain
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナ で生成されたコード"

    ' フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ' メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    ' Windows フォーム デザイナを使用して変更できます。
    ' コード エディタを使って変更しないでください。
    Friend WithEvents btnOutput As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents tabCtrl As System.Windows.Forms.TabControl
    Friend WithEvents tpSetting As System.Windows.Forms.TabPage
    Friend WithEvents grbInputFolder As System.Windows.Forms.GroupBox
    Friend WithEvents grbOutputFolder As System.Windows.Forms.GroupBox
    Friend WithEvents rbnOutDesktop As System.Windows.Forms.RadioButton
    Friend WithEvents rbnOutFolder As System.Windows.Forms.RadioButton
    Friend WithEvents chkClearFileAttribute As System.Windows.Forms.CheckBox
    Friend WithEvents chkDelEmpFolder As System.Windows.Forms.CheckBox
    Friend WithEvents btnProjRoot As System.Windows.Forms.Button
    Friend WithEvents btnOutFolder As System.Windows.Forms.Button
    Friend WithEvents cboInFolder As System.Windows.Forms.ComboBox
    Friend WithEvents cboOutFolder As System.Windows.Forms.ComboBox
    Friend WithEvents fbd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents tpVersion As System.Windows.Forms.TabPage
    Friend WithEvents pbAppIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblMe As System.Windows.Forms.Label
    Friend WithEvents lblAppName As System.Windows.Forms.Label
    Friend WithEvents lblWebSite As System.Windows.Forms.Label
    Friend WithEvents tpFromTo As System.Windows.Forms.TabPage
    Friend WithEvents tpTarget As System.Windows.Forms.TabPage
    Friend WithEvents btnFilterSet As System.Windows.Forms.Button
    Friend WithEvents rbnOutputFileSelect As System.Windows.Forms.RadioButton
    Friend WithEvents rbnOutputFileAll As System.Windows.Forms.RadioButton
    Friend WithEvents grbTargetFile As System.Windows.Forms.GroupBox
    Friend WithEvents grbOption As System.Windows.Forms.GroupBox
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(WinMain))
        Me.btnOutput = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.tabCtrl = New System.Windows.Forms.TabControl()
        Me.tpFromTo = New System.Windows.Forms.TabPage()
        Me.grbInputFolder = New System.Windows.Forms.GroupBox()
        Me.cboInFolder = New System.Windows.Forms.ComboBox()
        Me.btnProjRoot = New System.Windows.Forms.Button()
        Me.grbOutputFolder = New System.Windows.Forms.GroupBox()
        Me.cboOutFolder = New System.Windows.Forms.ComboBox()
        Me.btnOutFolder = New System.Windows.Forms.Button()
        Me.rbnOutDesktop = New System.Windows.Forms.RadioButton()
        Me.rbnOutFolder = New System.Windows.Forms.RadioButton()
        Me.tpTarget = New System.Windows.Forms.TabPage()
        Me.grbTargetFile = New System.Windows.Forms.GroupBox()
        Me.btnFilterSet = New System.Windows.Forms.Button()
        Me.rbnOutputFileSelect = New System.Windows.Forms.RadioButton()
        Me.rbnOutputFileAll = New System.Windows.Forms.RadioButton()
        Me.tpSetting = New System.Windows.Forms.TabPage()
        Me.grbOption = New System.Windows.Forms.GroupBox()
        Me.chkClearFileAttribute = New System.Windows.Forms.CheckBox()
        Me.chkDelEmpFolder = New System.Windows.Forms.CheckBox()
        Me.tpVersion = New System.Windows.Forms.TabPage()
        Me.lblWebSite = New System.Windows.Forms.Label()
        Me.pbAppIcon = New System.Windows.Forms.PictureBox()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.lblMe = New System.Windows.Forms.Label()
        Me.lblAppName = New System.Windows.Forms.Label()
        Me.fbd = New System.Windows.Forms.FolderBrowserDialog()
        Me.tabCtrl.SuspendLayout()
        Me.tpFromTo.SuspendLayout()
        Me.grbInputFolder.SuspendLayout()
        Me.grbOutputFolder.SuspendLayout()
        Me.tpTarget.SuspendLayout()
        Me.grbTargetFile.SuspendLayout()
        Me.tpSetting.SuspendLayout()
        Me.grbOption.SuspendLayout()
        Me.tpVersion.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOutput
        '
        Me.btnOutput.Location = New System.Drawing.Point(32, 160)
        Me.btnOutput.Name = "btnOutput"
        Me.btnOutput.Size = New System.Drawing.Size(120, 24)
        Me.btnOutput.TabIndex = 17
        Me.btnOutput.Text = "実行(&E)"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(160, 160)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 18
        Me.btnExit.Text = "終了(&X)"
        '
        'tabCtrl
        '
        Me.tabCtrl.Controls.Add(Me.tpFromTo)
        Me.tabCtrl.Controls.Add(Me.tpTarget)
        Me.tabCtrl.Controls.Add(Me.tpSetting)
        Me.tabCtrl.Controls.Add(Me.tpVersion)
        Me.tabCtrl.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabCtrl.HotTrack = True
        Me.tabCtrl.Location = New System.Drawing.Point(0, 0)
        Me.tabCtrl.Name = "tabCtrl"
        Me.tabCtrl.Padding = New System.Drawing.Point(4, 3)
        Me.tabCtrl.SelectedIndex = 0
        Me.tabCtrl.Size = New System.Drawing.Size(282, 152)
        Me.tabCtrl.TabIndex = 12
        '
        'tpFromTo
        '
        Me.tpFromTo.Controls.Add(Me.grbInputFolder)
        Me.tpFromTo.Controls.Add(Me.grbOutputFolder)
        Me.tpFromTo.Location = New System.Drawing.Point(4, 21)
        Me.tpFromTo.Name = "tpFromTo"
        Me.tpFromTo.Size = New System.Drawing.Size(274, 127)
        Me.tpFromTo.TabIndex = 0
        Me.tpFromTo.Text = "From-To"
        '
        'grbInputFolder
        '
        Me.grbInputFolder.Controls.Add(Me.cboInFolder)
        Me.grbInputFolder.Controls.Add(Me.btnProjRoot)
        Me.grbInputFolder.Location = New System.Drawing.Point(8, 8)
        Me.grbInputFolder.Name = "grbInputFolder"
        Me.grbInputFolder.Size = New System.Drawing.Size(256, 44)
        Me.grbInputFolder.TabIndex = 1
        Me.grbInputFolder.TabStop = False
        Me.grbInputFolder.Text = "コピー元フォルダ(&I)"
        '
        'cboInFolder
        '
        Me.cboInFolder.AllowDrop = True
        Me.cboInFolder.DropDownWidth = 400
        Me.cboInFolder.Location = New System.Drawing.Point(32, 16)
        Me.cboInFolder.Name = "cboInFolder"
        Me.cboInFolder.Size = New System.Drawing.Size(192, 20)
        Me.cboInFolder.TabIndex = 2
        '
        'btnProjRoot
        '
        Me.btnProjRoot.Location = New System.Drawing.Point(224, 16)
        Me.btnProjRoot.Name = "btnProjRoot"
        Me.btnProjRoot.Size = New System.Drawing.Size(24, 20)
        Me.btnProjRoot.TabIndex = 3
        Me.btnProjRoot.Text = "…"
        '
        'grbOutputFolder
        '
        Me.grbOutputFolder.Controls.Add(Me.cboOutFolder)
        Me.grbOutputFolder.Controls.Add(Me.btnOutFolder)
        Me.grbOutputFolder.Controls.Add(Me.rbnOutDesktop)
        Me.grbOutputFolder.Controls.Add(Me.rbnOutFolder)
        Me.grbOutputFolder.Location = New System.Drawing.Point(8, 56)
        Me.grbOutputFolder.Name = "grbOutputFolder"
        Me.grbOutputFolder.Size = New System.Drawing.Size(256, 64)
        Me.grbOutputFolder.TabIndex = 4
        Me.grbOutputFolder.TabStop = False
        Me.grbOutputFolder.Text = "コピー先フォルダ(&O)"
        '
        'cboOutFolder
        '
        Me.cboOutFolder.AllowDrop = True
        Me.cboOutFolder.DropDownWidth = 400
        Me.cboOutFolder.Location = New System.Drawing.Point(32, 16)
        Me.cboOutFolder.Name = "cboOutFolder"
        Me.cboOutFolder.Size = New System.Drawing.Size(192, 20)
        Me.cboOutFolder.TabIndex = 6
        '
        'btnOutFolder
        '
        Me.btnOutFolder.Location = New System.Drawing.Point(224, 16)
        Me.btnOutFolder.Name = "btnOutFolder"
        Me.btnOutFolder.Size = New System.Drawing.Size(24, 20)
        Me.btnOutFolder.TabIndex = 7
        Me.btnOutFolder.Text = "…"
        '
        'rbnOutDesktop
        '
        Me.rbnOutDesktop.Checked = True
        Me.rbnOutDesktop.Location = New System.Drawing.Point(16, 40)
        Me.rbnOutDesktop.Name = "rbnOutDesktop"
        Me.rbnOutDesktop.Size = New System.Drawing.Size(184, 19)
        Me.rbnOutDesktop.TabIndex = 8
        Me.rbnOutDesktop.TabStop = True
        Me.rbnOutDesktop.Text = "デスクトップにフォルダを作成(&D)"
        '
        'rbnOutFolder
        '
        Me.rbnOutFolder.Location = New System.Drawing.Point(16, 16)
        Me.rbnOutFolder.Name = "rbnOutFolder"
        Me.rbnOutFolder.Size = New System.Drawing.Size(16, 19)
        Me.rbnOutFolder.TabIndex = 5
        '
        'tpTarget
        '
        Me.tpTarget.Controls.Add(Me.grbTargetFile)
        Me.tpTarget.Location = New System.Drawing.Point(4, 21)
        Me.tpTarget.Name = "tpTarget"
        Me.tpTarget.Size = New System.Drawing.Size(274, 127)
        Me.tpTarget.TabIndex = 3
        Me.tpTarget.Text = "対象ファイル"
        '
        'grbTargetFile
        '
        Me.grbTargetFile.Controls.Add(Me.btnFilterSet)
        Me.grbTargetFile.Controls.Add(Me.rbnOutputFileSelect)
        Me.grbTargetFile.Controls.Add(Me.rbnOutputFileAll)
        Me.grbTargetFile.Location = New System.Drawing.Point(8, 8)
        Me.grbTargetFile.Name = "grbTargetFile"
        Me.grbTargetFile.Size = New System.Drawing.Size(256, 66)
        Me.grbTargetFile.TabIndex = 10
        Me.grbTargetFile.TabStop = False
        Me.grbTargetFile.Text = "コピー対象"
        '
        'btnFilterSet
        '
        Me.btnFilterSet.Location = New System.Drawing.Point(176, 38)
        Me.btnFilterSet.Name = "btnFilterSet"
        Me.btnFilterSet.Size = New System.Drawing.Size(72, 23)
        Me.btnFilterSet.TabIndex = 12
        Me.btnFilterSet.Text = "対象設定"
        '
        'rbnOutputFileSelect
        '
        Me.rbnOutputFileSelect.Checked = True
        Me.rbnOutputFileSelect.Location = New System.Drawing.Point(16, 40)
        Me.rbnOutputFileSelect.Name = "rbnOutputFileSelect"
        Me.rbnOutputFileSelect.Size = New System.Drawing.Size(168, 19)
        Me.rbnOutputFileSelect.TabIndex = 11
        Me.rbnOutputFileSelect.TabStop = True
        Me.rbnOutputFileSelect.Text = "指定ファイルのみコピー(&S)"
        '
        'rbnOutputFileAll
        '
        Me.rbnOutputFileAll.Location = New System.Drawing.Point(16, 16)
        Me.rbnOutputFileAll.Name = "rbnOutputFileAll"
        Me.rbnOutputFileAll.Size = New System.Drawing.Size(168, 19)
        Me.rbnOutputFileAll.TabIndex = 10
        Me.rbnOutputFileAll.Text = "全てのファイルをコピー(&A)"
        '
        'tpSetting
        '
        Me.tpSetting.Controls.Add(Me.grbOption)
        Me.tpSetting.Location = New System.Drawing.Point(4, 21)
        Me.tpSetting.Name = "tpSetting"
        Me.tpSetting.Size = New System.Drawing.Size(274, 127)
        Me.tpSetting.TabIndex = 1
        Me.tpSetting.Text = "動作設定"
        '
        'grbOption
        '
        Me.grbOption.Controls.Add(Me.chkClearFileAttribute)
        Me.grbOption.Controls.Add(Me.chkDelEmpFolder)
        Me.grbOption.Location = New System.Drawing.Point(8, 8)
        Me.grbOption.Name = "grbOption"
        Me.grbOption.Size = New System.Drawing.Size(256, 72)
        Me.grbOption.TabIndex = 13
        Me.grbOption.TabStop = False
        Me.grbOption.Text = "動作設定"
        '
        'chkClearFileAttribute
        '
        Me.chkClearFileAttribute.Checked = True
        Me.chkClearFileAttribute.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkClearFileAttribute.Location = New System.Drawing.Point(16, 42)
        Me.chkClearFileAttribute.Name = "chkClearFileAttribute"
        Me.chkClearFileAttribute.Size = New System.Drawing.Size(184, 20)
        Me.chkClearFileAttribute.TabIndex = 15
        Me.chkClearFileAttribute.Text = "ファイルの属性を初期化する(&A)"
        '
        'chkDelEmpFolder
        '
        Me.chkDelEmpFolder.Checked = True
        Me.chkDelEmpFolder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDelEmpFolder.Location = New System.Drawing.Point(16, 18)
        Me.chkDelEmpFolder.Name = "chkDelEmpFolder"
        Me.chkDelEmpFolder.Size = New System.Drawing.Size(176, 20)
        Me.chkDelEmpFolder.TabIndex = 14
        Me.chkDelEmpFolder.Text = "空のフォルダを削除する(&D)"
        '
        'tpVersion
        '
        Me.tpVersion.Controls.Add(Me.lblWebSite)
        Me.tpVersion.Controls.Add(Me.pbAppIcon)
        Me.tpVersion.Controls.Add(Me.lblVersion)
        Me.tpVersion.Controls.Add(Me.lblCopyright)
        Me.tpVersion.Controls.Add(Me.lblMe)
        Me.tpVersion.Controls.Add(Me.lblAppName)
        Me.tpVersion.Location = New System.Drawing.Point(4, 21)
        Me.tpVersion.Name = "tpVersion"
        Me.tpVersion.Size = New System.Drawing.Size(274, 127)
        Me.tpVersion.TabIndex = 2
        Me.tpVersion.Text = "バージョン情報"
        '
        'lblWebSite
        '
        Me.lblWebSite.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblWebSite.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblWebSite.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblWebSite.Location = New System.Drawing.Point(40, 88)
        Me.lblWebSite.Name = "lblWebSite"
        Me.lblWebSite.Size = New System.Drawing.Size(200, 16)
        Me.lblWebSite.TabIndex = 2
        Me.lblWebSite.Text = "http://fopy-tools.example/"
        '
        'pbAppIcon
        '
        Me.pbAppIcon.Image = CType(resources.GetObject("pbAppIcon.Image"), System.Drawing.Image)
        Me.pbAppIcon.Location = New System.Drawing.Point(16, 16)
        Me.pbAppIcon.Name = "pbAppIcon"
        Me.pbAppIcon.Size = New System.Drawing.Size(32, 32)
        Me.pbAppIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbAppIcon.TabIndex = 0
        Me.pbAppIcon.TabStop = False
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(104, 16)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(104, 16)
        Me.lblVersion.TabIndex = 1
        Me.lblVersion.Text = "ver. 0.60 beta"
        '
        'lblCopyright
        '
        Me.lblCopyright.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCopyright.Location = New System.Drawing.Point(72, 40)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(152, 16)
        Me.lblCopyright.TabIndex = 1
        Me.lblCopyright.Text = "Copyright (C) 2005-2006"
        '
        'lblMe
        '
        Me.lblMe.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMe.Location = New System.Drawing.Point(80, 64)
        Me.lblMe.Name = "lblMe"
        Me.lblMe.Size = New System.Drawing.Size(104, 16)
        Me.lblMe.TabIndex = 1
        Me.lblMe.Text = "さくら [sakura+]"
        '
        'lblAppName
        '
        Me.lblAppName.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAppName.Location = New System.Drawing.Point(64, 16)
        Me.lblAppName.Name = "lblAppName"
        Me.lblAppName.Size = New System.Drawing.Size(40, 16)
        Me.lblAppName.TabIndex = 1
        Me.lblAppName.Text = "Fopy"
        '
        'fbd
        '
        Me.fbd.ShowNewFolderButton = False
        '
        'WinMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(282, 191)
        Me.Controls.Add(Me.tabCtrl)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnOutput)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "WinMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fopy"
        Me.tabCtrl.ResumeLayout(False)
        Me.tpFromTo.ResumeLayout(False)
        Me.grbInputFolder.ResumeLayout(False)
        Me.grbOutputFolder.ResumeLayout(False)
        Me.tpTarget.ResumeLayout(False)
        Me.grbTargetFile.ResumeLayout(False)
        Me.tpSetting.ResumeLayout(False)
        Me.grbOption.ResumeLayout(False)
        Me.tpVersion.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region 'Windows フォーム デザイナで生成されましたコード 

End Class
