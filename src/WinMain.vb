' Runs a folder-copy tool from a Windows form and keeps its settings between sessions. On load it
' reads an ini file from the working directory into an OptionInfo object and fills both folder
' combo boxes with the saved input and output histories. The run button checks the source folder,
' copies the checkbox and radio-button choices into that same OptionInfo, and hands it to a Fopy
' object with the two folder paths. On success, the paths used move to the top of the histories.
' On close, the combo contents are written back to the OptionInfo and the ini file is saved.
Imports System
Imports System.Environment
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO

''' <summary>
''' WinMain メイン画面クラス
''' </summary>
''' <remarks></remarks>
Public Class WinMain

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region '=== コンストラクタ ===


#Region "定数"

    ''' <summary>
    ''' The ini file name is joined to the current working directory in WinMain_Load, not to the
    ''' executable's folder.
    ''' </summary>
    Private Const inifileName As String = "fopy.ini"

    ''' <summary>
    ''' Each folder history holds at most this many entries; SaveItemToComboBox drops the oldest
    ''' entry past it.
    ''' </summary>
    Private Const historyCount As Integer = 10

    Private Const strWebSite As String = "http://fopy-tools.example/"

#End Region ' 定数 


#Region "メンバー"

    ''' <summary>
    ''' This object is created in WinMain_Load, and every later handler uses it. The filter dialog
    ''' and each Fopy run share this one instance.
    ''' </summary>
    Private optinf As OptionInfo

    Private ReadOnly directoryDelimiter As Char = Path.DirectorySeparatorChar

#End Region ' メンバー

#Region "イベントハンドラ"

    ''' <summary>
    ''' WinMain_Load 
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub WinMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' With a working directory of C:\work, the settings path is C:\work\fopy.ini.
        optinf = New OptionInfo(Directory.GetCurrentDirectory & directoryDelimiter & inifileName)

        'iniファイルの読み込み
        optinf.LoadInifile()

        Dim item As String
        Dim el As IEnumerator = optinf.InputHistory.GetEnumerator()

        ' BeginUpdate and EndUpdate stop the list from redrawing once per added item. Items keep
        ' the order of the saved history.
        cboInFolder.BeginUpdate()
        While el.MoveNext()
            item = CStr(el.Current)
            cboInFolder.Items.Add(item)
        End While
        cboInFolder.EndUpdate()

        el = optinf.OutputHistory.GetEnumerator()

        cboOutFolder.BeginUpdate()
        While el.MoveNext()
            item = CStr(el.Current)
            cboOutFolder.Items.Add(item)
        End While
        cboOutFolder.EndUpdate()

    End Sub

    ''' <summary>
    ''' WinMain_Closing メインフォームが閉じた時の処理
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Protected Sub WinMain_Closing(ByVal sender As System.Object, _
      ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The list stays Nothing when the combo box is empty. In that case the previously loaded
        ' history is left as it is instead of being replaced by an empty list.
        Dim histories As ArrayList = Nothing
        Dim el as IEnumerator = cboInFolder.Items.GetEnumerator()
        'ArrayListにデータを移す
        While(el.MoveNext())
            If (histories Is Nothing) Then
                histories = New ArrayList()
            End If
            histories.Add(el.Current)
        End While

        If Not (histories Is Nothing) Then
            optinf.InputHistory = histories
        End If

        histories = Nothing
        el = cboOutFolder.Items.GetEnumerator()
        'ArrayListにデータを移す
        While(el.MoveNext())
            If (histories Is Nothing) Then
                histories = New ArrayList()
            End If
            histories.Add(el.Current)
        End While

        If Not (histories Is Nothing) Then
            optinf.OutputHistory = histories
        End If

        ' This runs after both histories are copied back, so the saved file includes paths added
        ' during this session.
        optinf.SaveInifile()

    End Sub

    ''' <summary>
    ''' btnOutput_Click 実行ボタン押下の処理
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub btnOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutput.Click

        ' Both exit paths below reset the cursor, so it does not stay as a wait cursor.
        Cursor.Current = Cursors.WaitCursor

        Dim fromFolder As String = cboInFolder.Text
        Dim toFolder As String = cboOutFolder.Text
        '各チェックを行う
        If Not System.IO.Directory.Exists(fromFolder) Then
            MessageBox.Show("コピー元フォルダが存在しません。")
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        '出力フォルダの指定があった場合
        If rbnOutDesktop.Checked Then
            ' The desktop choice overrides whatever text is in the output combo box.
            toFolder = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        End If

        ' The form's choices are written into the shared OptionInfo before the copy runs. Because
        ' of this, they are also saved to the ini file on close.
        With optinf
            .DeleteEmptyFolder = chkDelEmpFolder.Checked
            .ClearFileAttribute = chkClearFileAttribute.Checked
            .CopyAllFile = rbnOutputFileAll.Checked
        End With

        'オブジェクトを生成する
        Dim copyFile As Fopy
        copyFile = New Fopy(Me.directoryDelimiter)
        With copyFile
            .FromFolder = fromFolder
            .ToFolder = toFolder
            .OptionInfo = optinf
        End With

        'コピーを開始
        If copyFile.Execute() Then
            ' 保存 
            Call SaveItemToComboBox(cboInFolder, fromFolder)
            ' A desktop target is not recorded, so the output history keeps only folders that were
            ' chosen explicitly.
            If Not rbnOutDesktop.Checked Then
                Call SaveItemToComboBox(cboOutFolder, toFolder)
            End If

            ' The array has eight elements, index 0 to 7. With 3 folders and 12 files, it joins
            ' into a line saying the copy finished, a blank line, then the two counts.
            Dim strMessageParts As String() = New String(7) { _
                        "完了しました。", _
                        System.Environment.NewLine, _
                        System.Environment.NewLine, _
                        "出力フォルダ数：", _
                        CStr(copyFile.DirCount), _
                        System.Environment.NewLine, _
                        "出力ファイル数：", _
                        CStr(copyFile.FileCount) _
                    }
            ' No message appears and no history changes when Execute returns False.
            MessageBox.Show(String.Concat(strMessageParts), "フォルダコピー完了")
        End If
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' SaveItemToComboBox コンボボックスにパスを保存する
    ''' </summary>
    ''' <param name="combo">保存するコンボボックス</param>
    ''' <param name="strItem">保存する文字列</param>
    ''' <remarks></remarks>
    Private Sub SaveItemToComboBox(ByRef combo As ComboBox, ByVal strItem As String)

        'ComboBoxの更新をロックする
        combo.BeginUpdate()

        ' The most recent path is kept first. A new path goes to index 0; if that makes 11 items,
        ' the last one is removed, so 10 remain. An existing path is moved to the top, and the
        ' count stays the same.
        With combo.Items

            If Not .Contains(strItem) Then
                .Insert(0, strItem)

                If historyCount < .Count() Then
                    .RemoveAt(.Count() - 1)
                End If
            Else
                .Remove(strItem)
                .Insert(0, strItem)
            End If

        End With

        combo.EndUpdate()
    End Sub

    ''' <summary>
    ''' btnExit_Click 閉じるボタン押下の処理
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Call Me.Close()
    End Sub

    ''' <summary>
    ''' btnProjRoot_Click コピー元フォルダ指定処理
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub btnProjRoot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProjRoot.Click

        ' The same folder dialog fbd is used for both buttons. It opens at the folder currently
        ' typed in the combo box.
        With fbd
            .Description = "コピー元フォルダを指定"
            .SelectedPath = cboInFolder.Text
            If (.ShowDialog(Me) = DialogResult.OK) Then
                Me.cboInFolder.Text = .SelectedPath
            End If
        End With

    End Sub

    ''' <summary>
    ''' btnOutFolder_Click 出力フォルダ指定処理
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub btnOutFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutFolder.Click

        With fbd
            .Description = "コピー先フォルダを指定"
            .SelectedPath = cboOutFolder.Text
            If (.ShowDialog(Me) = DialogResult.OK) Then
                cboOutFolder.Text = .SelectedPath
                ' Selecting a folder also switches the output choice away from the desktop, so the
                ' chosen folder is the one used when the copy runs.
                rbnOutFolder.Checked = True
            End If
        End With

    End Sub

    ''' <summary>
    ''' btnFilterSet_Click フィルタ設定
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub btnFilterSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilterSet.Click

        ' The dialog receives the same OptionInfo object, so any change it makes is seen by later
        ' copies and saved on close.
        Dim stng As FilterSetting = New FilterSetting()
        stng.OptionInfo = optinf
        stng.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' cboInFolder_DragEnter ドロップ時の処理
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub cboInFolder_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cboInFolder.DragEnter
        ' Only file-drop data is accepted; any other dragged data shows the no-drop effect.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' cboInFolder_DragDrop ドロップ時の処理
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub cboInFolder_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cboInFolder.DragDrop
        Dim strArgs As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        ' Everything after the last separator of the first dropped path is cut off. Dropping
        ' C:\src\a.txt gives C:\src, and dropping the folder C:\src\sub also gives C:\src.
        Me.cboInFolder.Text = strArgs(0).Substring(0, strArgs(0).LastIndexOf(directoryDelimiter))
    End Sub

    Private Sub cboOutFolder_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cboOutFolder.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub cboOutFolder_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cboOutFolder.DragDrop
        Dim strArgs As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        ' Works the same way as the input box: the text becomes the parent of the first dropped
        ' path.
        Me.cboOutFolder.Text = strArgs(0).Substring(0, strArgs(0).LastIndexOf(directoryDelimiter))
    End Sub

    Private Sub tabCtrl_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabCtrl.GotFocus
        ' Focus moves to the next tab stop, forward, including nested controls and wrapping
        ' around. This means the tab control itself never keeps focus.
        Me.tabCtrl.Parent.SelectNextControl(Me.tabCtrl, True, True, True, True)
    End Sub

    Private Sub lblWebSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblWebSite.Click
        ' The fixed website address is opened with the system's default handler for it.
        System.Diagnostics.Process.Start(strWebSite)
    End Sub

    ''' <summary>
    ''' cboInFolder_DropDown ドロップダウンリストの表示
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub cboInFolder_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInFolder.DropDown
        ' The list width is recalculated each time it opens, so items added during the session are
        ' included.
        Call AdjustDropDown(Me.cboInFolder)
    End Sub

    Private Sub cboOutFolder_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOutFolder.DropDown
        Call AdjustDropDown(Me.cboOutFolder)
    End Sub

    ''' <summary>
    ''' AdjustDropDown ドロップダウンリストの幅を調整する
    ''' </summary>
    ''' <param name="combo">コンボボックス</param>
    ''' <remarks></remarks>
    Private Sub AdjustDropDown(ByRef combo As ComboBox)
        Dim maxWidth As Integer
        Dim strItem As String
        For Each item As Object In combo.Items
            strItem = CType(item, String)
            ' Text width is estimated at 6.8 pixels per character. A 50-character path gives 340
            ' pixels.
            maxWidth = Math.Max(CInt(strItem.Length * 6.8), maxWidth)
        Next
        ' The list is never made narrower than the combo box itself.
        combo.DropDownWidth = Math.Max(combo.Width, maxWidth)
    End Sub

#End Region ' イベントハンドラ

End Class
