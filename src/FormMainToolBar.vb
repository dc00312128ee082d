' Handles the main toolbar and its File drop-down. Browser buttons act on WebMain and then call
' Browser_TopMost(False). The timer, shutdown and console buttons have their own handlers, which
' react to their checked state. File commands are blocked while a tour runs and work through
' OptLastTaskListFile, the remembered task-list path that the load, save, shortcut, import and
' export commands read or restore.
Option Explicit On
Option Strict On

Partial Public Class FormMain

#Region "ツールバー"

    Private Sub TBar_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBar.Resize
        ' The search box is resized to take up the toolbar space the other items leave free; it is
        ' recalculated on each resize.
        TsComboSearch.Size = GetSpringWidth(TBar, TsComboSearch, True)
    End Sub


    '## ToolStripButton, ComboBox ##

    'メインボタン
    Private Sub TBar_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles TBar.ItemClicked

        Select Case e.ClickedItem.Name

            '各種リンク
            Case "TsButtonWindowShade"
                Window_Shade(Me, TBar, SBar, BackShade)
            Case "TsButtonShutDown"
                ' The shutdown button shows whether it is armed by swapping its image key in
                ' ImageListTBar.
                If TsButtonShutdown.Checked Then
                    TsButtonShutdown.Image = ImageListTBar.Images("SHUTDOWN_ON")
                Else
                    TsButtonShutdown.Image = ImageListTBar.Images("SHUTDOWN_OFF")
                End If
            Case "TsButtonConsole"
                Console_ChangeMode(TsButtonConsole.Checked)
            Case "TsButtonOption"
                Disp_OptionWindow(False)
            Case "TsButtonHome"
                WebMain.Navigate(URL_TOPPAGE)
                Browser_TopMost(False)
            Case "TsButtonSite"
                WebMain.Navigate("https://www.orderapp.example/Extras/SiteList.htm")
                Browser_TopMost(False)
            Case "TsButtonBack"
                WebMain.GoBack()
                Browser_TopMost(False)
            Case "TsButtonForward"
                WebMain.GoForward()
                Browser_TopMost(False)
            Case "TsButtonRefresh"
                WebMain.Refresh()
                Browser_TopMost(False)
            Case "TsButtonStop"
                WebMain.Stop()
                Browser_TopMost(False)
            Case "TsButtonAccount"
                MessageBox.Show("ドロップダウンメニューからサイト名を選択すると、注文履歴を確認できます。" & vbCrLf & "(ログイン状況によっては、直接表示されない場合があります)", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case "TsButtonSearch" '検索欄
                ' The search button reuses the combo box's key handler with Nothing for both
                ' arguments, so that handler must not read sender or e on this path.
                TsComboSearch_KeyDown(Nothing, Nothing)

        End Select
    End Sub

    '状態変更系ボタンは、個別のイベントをHandles
    'タイマー
    Private Sub TsButtonTimer_Click(sender As Object, e As System.EventArgs) Handles TsButtonTimer.Click
        ' Checking the button starts the tour. Unchecking does not stop it at once: the button is
        ' disabled so it cannot be toggled again while FlagEscape is pending.
        If TsButtonTimer.Checked Then
            'ツアー開始
            Order_TourStart()
        Else
            '現サイクルの処理が完了次第、待機処理へ飛ばすためのフラグをON
            TsButtonTimer.Enabled = False
            FlagEscape = True
        End If
    End Sub

    'シャットダウン有効化
    Private Sub TsButtonShutdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsButtonShutdown.Click
        If TsButtonShutdown.Checked Then
            TsButtonShutdown.Image = ImageListTBar.Images("SHUTDOWN_ON")
        Else
            TsButtonShutdown.Image = ImageListTBar.Images("SHUTDOWN_OFF")
        End If
    End Sub

    'サーチボックス表示状態で隠れるとき
    Private Sub TsButtonShutdown_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsButtonShutdown.VisibleChanged
        ' When this button appears or disappears, the space left for the search box changes, so
        ' its width is recalculated.
        TsComboSearch.Size = GetSpringWidth(TBar, TsComboSearch, True)
    End Sub

    'コンソール表示
    Private Sub TsButtonConsole_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsButtonConsole.CheckStateChanged
        ' The console text and the browser share the same area, so exactly one of them is visible
        ' at a time.
        If TsButtonConsole.Checked Then
            TextCons.Visible = True
            WebMain.Visible = False
        Else
            TextCons.Visible = False
            WebMain.Visible = True
        End If
    End Sub


    '## DropDownButtonMenu ##

    Private Sub TsDropDownButtonFile_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles TsDropDownButtonFile.DropDownItemClicked
        If TsButtonTimer.Checked = True Then Exit Sub
        ' The drop-down is closed first so that dialogs and message boxes do not open over a menu
        ' that is still showing.
        TsDropDownButtonFile.HideDropDown()

        '履歴メニュー
        Select Case e.ClickedItem.Name
            Case "TsMenuItemNew" 'タスクリストを『新規』に
                Order_ListNew()
            Case "TsMenuItemFileOpen" '開く
                ' The dialog opens at the folder and name of the last task list; an empty result
                ' means the user cancelled.
                Dim Path As String = OpenFile(DialogFileLoad, "", MyFil.Path(OptLastTaskListFile), MyFil.Name(OptLastTaskListFile), True)
                If Path = "" Then Exit Sub
                Order_ListLoad(Path)
            Case "TsMenuItemFileSave" '上書き保存
                Order_ListSave("")
            Case "TsMenuItemFileSaveAs" '名前を付けて保存
                Dim Path As String = OpenSave(DialogFileSave, "", MyFil.Path(OptLastTaskListFile), MyFil.Name(OptLastTaskListFile))
                ' Unlike the open dialog, this dialog's helper signals a cancel with Nothing.
                If Path Is Nothing Then Exit Sub
                Order_ListSave(Path)
            Case "TsMenuItemFileUseDefault" '既定のタスクリストを使用
                ' The remembered path is set to the default before loading, so the default file
                ' becomes the current list.
                OptLastTaskListFile = DefaultTaskListFileName
                Order_ListLoad(OptLastTaskListFile)
            Case "TsMenuShortcut" 'ショートカット生成
                'ショートカットのファイル名
                Dim ShortcutName As String = InputBox("デスクトップに現在のタスクリストを読み込んで起動するショートカットを作成します。" & vbCrLf & "ショートカットファイル名を入力してください。" & vbCrLf & vbCrLf & "例)NINTENDOスイッチ", "ショートカットファイル名")
                ' InputBox returns an empty string on Cancel as well as on empty input, so both
                ' are rejected here.
                If ShortcutName = "" Then
                    MsgBox("ショートカットファイル名が正しく設定されていません。" & vbCrLf & "必ず入力して下さい。", vbExclamation)
                    Exit Sub
                End If

                'ショートカットのコマンドライン引数(Arguments)
                Dim ShortcutArg As String = "/Task """ & OptLastTaskListFile & """"

                'ディスパッチャー
                If MsgBox("多重起動を許可しますか？" & vbCrLf & "(通常は""いいえ""を選択して下さい。許可する場合はTalveBexの挙動を熟知した上でご利用下さい。", vbQuestion Or vbYesNo Or vbDefaultButton2) = vbYes Then
                    ShortcutArg &= " /multi"
                End If

                'ショートカットファイル名
                Dim ShortcutPath As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "\" & ShortcutName & ".Lnk"
                'ショートカット生成
                Try
                    '生成エンジンにお任せ
                    MakeShortCut(ShortcutPath, MyCom.AppPath & "\TalveBex.exe", MyCom.AppPath & "\", ShortcutArg, "", "", 1, "自動注文アプリ・ショップディンドン")
                Catch ex As Exception
                    MsgBox("ショートカットの作成に失敗しました。" & vbCrLf & "ショートカットファイル名などを見直して下さい。", vbExclamation)
                    Exit Sub
                End Try

                'メッセージボックス(処理完了)
                MsgBox("ショートカットファイル """ & ShortcutPath & """ を作成しました。", vbInformation)

            Case "TsMenuItemImport" 'インポート

                'ダイレクトに転送
                Order_ListLoad(OptShareFolder)
                ' After loading from the share folder the remembered path is cleared, so the
                ' imported list is not linked to any file, and the caption is refreshed.
                OptLastTaskListFile = ""
                DispCaption()

            Case "TsMenuItemExport" 'エクスポート

                'ダイレクトに転送
                Dim BackPath As String = OptLastTaskListFile
                Order_ListSave(OptShareFolder)
                OptLastTaskListFile = BackPath
                DispCaption()

        End Select
    End Sub

#End Region

End Class
