Imports System

Partial Class FilterSetting
	Inherits System.Windows.Forms.Form

	'Form は、コンポーネントの一覧をクリーンアップするために、dispose をオーバーライドします。
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer

	Friend WithEvents btnOk As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents lvPattern As System.Windows.Forms.ListBox
	Friend WithEvents btnClear As System.Windows.Forms.Button
	Friend WithEvents btnSave As System.Windows.Forms.Button
	Friend WithEvents btnRead As System.Windows.Forms.Button
	Friend WithEvents btnDelete As System.Windows.Forms.Button
	Friend WithEvents btnAdd As System.Windows.Forms.Button
	Friend WithEvents grbMatch As System.Windows.Forms.GroupBox
	'メモ: 以下のプロシージャは、Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.btnOk = New System.Windows.Forms.Button()
		Me.btnCancel = New System.Windows.Forms.Button()
		Me.grbMatch = New System.Windows.Forms.GroupBox()
		Me.btnDelete = New System.Windows.Forms.Button()
		Me.btnAdd = New System.Windows.Forms.Button()
		Me.lvPattern = New System.Windows.Forms.ListBox()
		Me.btnClear = New System.Windows.Forms.Button()
		Me.btnSave = New System.Windows.Forms.Button()
		Me.btnRead = New System.Windows.Forms.Button()
		Me.grbMatch.SuspendLayout()
		Me.SuspendLayout()
		'
		'btnOk
		'
		Me.btnOk.Location = New System.Drawing.Point(54, 196)
		Me.btnOk.Name = "btnOk"
		Me.btnOk.TabIndex = 0
		Me.btnOk.Text = "&OK"
		'
		'btnCancel
		'
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.Location = New System.Drawing.Point(150, 196)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.TabIndex = 1
		Me.btnCancel.Text = "キャンセル"
		'
		'grbMatch
		'
		Me.grbMatch.Controls.Add(Me.btnDelete)
		Me.grbMatch.Controls.Add(Me.btnAdd)
		Me.grbMatch.Controls.Add(Me.lvPattern)
		Me.grbMatch.Controls.Add(Me.btnClear)
		Me.grbMatch.Controls.Add(Me.btnSave)
		Me.grbMatch.Controls.Add(Me.btnRead)
		Me.grbMatch.Location = New System.Drawing.Point(8, 4)
		Me.grbMatch.Name = "grbMatch"
		Me.grbMatch.Size = New System.Drawing.Size(264, 184)
		Me.grbMatch.TabIndex = 2
		Me.grbMatch.TabStop = False
		Me.grbMatch.Text = "対象ファイル名を指定"
		'
		'btnDelete
		'
		Me.btnDelete.Location = New System.Drawing.Point(192, 48)
		Me.btnDelete.Name = "btnDelete"
		Me.btnDelete.Size = New System.Drawing.Size(64, 23)
		Me.btnDelete.TabIndex = 2
		Me.btnDelete.Text = "削除(&D)"
		'
		'btnAdd
		'
		Me.btnAdd.Location = New System.Drawing.Point(192, 16)
		Me.btnAdd.Name = "btnAdd"
		Me.btnAdd.Size = New System.Drawing.Size(64, 23)
		Me.btnAdd.TabIndex = 1
		Me.btnAdd.Text = "追加(&A)"
		'
		'lvPattern
		'
		Me.lvPattern.ItemHeight = 12
		Me.lvPattern.Location = New System.Drawing.Point(8, 16)
		Me.lvPattern.Name = "lvPattern"
		Me.lvPattern.Size = New System.Drawing.Size(176, 160)
		Me.lvPattern.TabIndex = 0
		'
		'btnClear
		'
		Me.btnClear.Location = New System.Drawing.Point(192, 80)
		Me.btnClear.Name = "btnClear"
		Me.btnClear.Size = New System.Drawing.Size(64, 23)
		Me.btnClear.TabIndex = 2
		Me.btnClear.Text = "クリア(&C)"
		'
		'btnSave
		'
		Me.btnSave.Location = New System.Drawing.Point(192, 112)
		Me.btnSave.Name = "btnSave"
		Me.btnSave.Size = New System.Drawing.Size(64, 23)
		Me.btnSave.TabIndex = 2
		Me.btnSave.Text = "保存(&S)"
		'
		'btnRead
		'
		Me.btnRead.Location = New System.Drawing.Point(192, 144)
		Me.btnRead.Name = "btnRead"
		Me.btnRead.Size = New System.Drawing.Size(64, 23)
		Me.btnRead.TabIndex = 2
		Me.btnRead.Text = "読込(&R)"
		'
		'FilterSetting
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
		Me.CancelButton = Me.btnCancel
		Me.ClientSize = New System.Drawing.Size(278, 227)
		Me.Controls.Add(Me.grbMatch)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnOk)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FilterSetting"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "対象ファイル指定"
		Me.grbMatch.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
