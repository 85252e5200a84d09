Option Explicit On

Imports System.IO
Imports System.Net.WebClient
Imports System.Threading


Public Class frm_LiveUpdate

  ''' <summary>
  ''' Shared WebClient used for both the version-file download and the new-executable download.
  ''' DownloadFile blocks, so the form's UI thread waits during each transfer.
  ''' </summary>
  Private client As New Net.WebClient
  ''' <summary>
  ''' Set by prc_Check_Connection. The Load handler compares versions only when this is True.
  ''' </summary>
  Private is_Connected_Yes As Boolean
  ''' <summary>
  ''' Result of prc_Compare_Version. The Load handler reads it to choose between the
  ''' update-available and already-latest layouts.
  ''' </summary>
  Private is_New_Version_Exist As Boolean
  ''' <summary>
  ''' Set True when either download fails. The Load handler and the execute click both stop as soon
  ''' as it is True.
  ''' </summary>
  Private is_Error_Exist As Boolean = False
  ''' <summary>
  ''' Public and not assigned in this class, so it is filled from outside before Load runs. It must
  ''' parse as System.Version, e.g. "1.2.3", because prc_Compare_Version builds a Version from it.
  ''' </summary>
  Public str_PC_Version As String
  Private str_Server_Version As String
  ''' <summary>
  ''' Folder of the running executable. The version file, the downloaded program and the renamed old
  ''' copy are all placed here.
  ''' </summary>
  Private str_Install_Path As String = My.Application.Info.DirectoryPath
  Private StreamReader_Text As StreamReader

  '----------------------------------------------------------------------
  '                       フォーム・ローディング
  '----------------------------------------------------------------------
  Private Sub frm_LiveUpdate_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
    ' 接続チェック
    prc_Check_Connection()

    ' 比較・更新処理
    If is_Connected_Yes = True Then  '　もし、接続可なら
      ' Runs only after a confirmed connection. It fills str_Server_Version and the two flags
      ' tested below.
      prc_Compare_Version() 'バージョン比較

      '　もし、エラーがあれば
      If is_Error_Exist = True Then
        ' prc_Compare_Version has already shown the failure message and set the version label, so
        ' nothing more is done here.
        Exit Sub

        '　もし、新しいバージョンが存在すれば
      ElseIf is_New_Version_Exist = True Then
        ' The execute button is enabled, highlighted and focused while Close is greyed, steering
        ' the user toward updating.
        lbl_msg.Text = "アップデートできます。" + vbCr + "［実行］ボタンをクリックしてください。"
        lbl_Version.Text = "現在 ver. " + str_PC_Version + vbCr + "最新 ver. " + str_Server_Version
        btn_Close.BackColor = Color.Gainsboro

        btn_Execute_Update.Enabled = True
        btn_Execute_Update.BackColor = Color.YellowGreen '色の変化
        btn_Execute_Update.Focus()

        ' 新しいバージョンが存在しないなら
      Else
        ' In this branch only the installed version is shown, and the version label is cleared.
        lbl_msg.Text = "最新版（Ver. " + str_PC_Version + "）をお使いです。" + vbCr _
          + "アップデートする必要はありません。"
        lbl_Version.Text = ""
        btn_Execute_Update.Enabled = False
        btn_Execute_Update.BackColor = Color.Gainsboro

        btn_Close.BackColor = Color.YellowGreen
        btn_Close.Focus()
      End If
    End If
  End Sub

  '----------------------------------------------------------------------
  '                       バージョン比較プロシージャ
  '----------------------------------------------------------------------
  Public Sub prc_Compare_Version()

    '　サーバーからテキストファイルをダウンロード
    Try
      client.DownloadFile("http://software-maker.example/software/download/WArranger/Version.txt", str_Install_Path + "\Version.txt")
    Catch ex As Exception
      '　エラーがあれば
      is_Error_Exist = True
      MessageBox.Show("サーバーからバージョン情報を取得できませんでした。" + vbCr _
        + "青空ソフトにご連絡ください。", "窓ならべ")
      lbl_Version.Text = "現在 ver. " + str_PC_Version + vbCr + "サーバー ver. 不明"
      Exit Sub
    End Try

    ' ダウンロードが完了したら
    StreamReader_Text = New StreamReader(str_Install_Path + "\Version.txt", System.Text.Encoding.Default)
    ' The whole file content is taken as the version. The Trim below removes surrounding
    ' whitespace, so a file holding "1.2.0" plus a line break still parses as 1.2.0.
    str_Server_Version = StreamReader_Text.ReadToEnd()  '　テキストの内容を取得
    ' The reader must be closed before File.Delete, or the file would still be held open.
    StreamReader_Text.Close()

    '　ダウンロードしたファイルを削除
    File.Delete(str_Install_Path + "\Version.txt")

    '　サーバーの方が数値が大きいならTrue
    If New Version(str_Server_Version.Trim()) > New Version(str_PC_Version) Then
      ' The comparison uses Version fields, not text. For example, 1.10.0 > 1.9.0 is True even
      ' though "1.10.0" sorts lower as a string.
      is_New_Version_Exist = True
    Else
      is_New_Version_Exist = False
    End If

  End Sub

  '----------------------------------------------------------------------
  '        【実行】ボタン：ダウンロード開始＆再起動プロシージャ
  '----------------------------------------------------------------------
  Private Sub btn_Execute_Update_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Execute_Update.Click
    ' Disabled first so a second click cannot start another download while this one blocks.
    btn_Execute_Update.Enabled = False
    prc_Download()
    If is_Error_Exist = True Then
      Exit Sub
    End If

    ' The downloaded program is run, and the handler waits for it to exit before the restart step.
    Process1.StartInfo.FileName = str_Install_Path + "\WArranger_New.exe"  '　ダウンロードしたアプリケーションを
    Process1.Start()                                                        '　起動して
    Process1.WaitForExit()                                                  '　終わるまで待つ

    '　プログラム自己再起動プロシージャ
    prc_Restart_Me()
  End Sub

  '----------------------------------------------------------------------
  '                       ダウンロードプロシージャ
  '----------------------------------------------------------------------
  Public Sub prc_Download()
    'ダウンロードしたファイルが既に存在すれば削除
    If File.Exists(str_Install_Path + "\WArranger_New.exe") = True Then
      ' A leftover file from an earlier run is removed so DownloadFile writes a fresh copy.
      File.Delete(str_Install_Path + "\WArranger_New.exe")
    End If

    ' 最新版ダウンロード
    Try
      client.DownloadFile("http://software-maker.example/software/download/WArranger/WArranger_New.exe", str_Install_Path + "\WArranger_New.exe") 'ファイルのダウンロード先
    Catch ex As Exception

      '　エラーがあれば
      is_Error_Exist = True
      MessageBox.Show("最新版をダウンロードできませんでした。" + vbCr + "青空ソフトにご連絡ください。", "窓ならべ")
      lbl_Version.Text = "現在 ver. " + str_PC_Version + vbCr + "サーバー ver. 不明"
      Exit Sub
    End Try

    ' 過去版「WArranger_Old.exe」が存在すれば消去
    If File.Exists(str_Install_Path + "\WArranger_Old.exe") = True Then
      ' Deleting the old copy first lets the following rename succeed, because RenameFile fails
      ' when the target name already exists.
      File.Delete(str_Install_Path + "\WArranger_Old.exe")
    End If

    '　今のWArranger.exeを、WArranger_Old.exeへリネーム
    My.Computer.FileSystem.RenameFile(str_Install_Path + "\WArranger.exe", "WArranger_Old.exe")

    ' WArranger_New.exeの後処理は、再起動時に行う
  End Sub

  '----------------------------------------------------------------------
  '                       再起動プロシージャ
  '----------------------------------------------------------------------
  Public Sub prc_Restart_Me()
    '　WArranger_New.exeを削除
    File.Delete(str_Install_Path + "\WArranger_New.exe")

    '　チェック
    If MessageBox.Show("ライブアップデートが完了しました。" + vbCr _
                    + "「窓ならべ」を自動的に再起動しますか？", _
                    "窓ならべ", _
    MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then

      '　プログラムを停止
      Application.Exit()

      '　プログラムを再起動
      Application.Restart()
    End If
  End Sub

  '----------------------------------------------------------------------
  '                         【終了】ボタン・クリック
  '----------------------------------------------------------------------
  Private Sub btn_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Close.Click
    ' Closing the form ends the update flow without downloading anything.
    Close()
  End Sub

  '----------------------------------------------------------------------
  '           ウィンドウ：バージョン履歴・ボタン・クリック
  '----------------------------------------------------------------------
  Private Sub btn_History_Click(sender As System.Object, e As System.EventArgs) Handles btn_History.Click
    ' The history address is stored in frm_Main's shared field, then both loaded in the browser
    ' dialog and shown in its label.
    frm_Main.myURI = "http://software-maker.example/software/history/history_WArranger.html"
    ' Navigating to about:blank first replaces whatever page the dialog held before the history
    ' page loads.
    frm_WebBrowser.WebBrowser1.Navigate("about:blank")
    frm_WebBrowser.WebBrowser1.Navigate(New Uri(frm_Main.myURI))
    frm_WebBrowser.lbl_URI.Text = frm_Main.myURI
    frm_WebBrowser.ShowDialog()
  End Sub

  '----------------------------------------------------------------------
  '                       接続チェック プロシージャ
  '----------------------------------------------------------------------
  Public Sub prc_Check_Connection()
    ' Fast path: one successful HEAD request sets the flag and skips the retry loop.
    If fnc_IsInternetConnected() Then '　もし、接続していれば
      is_Connected_Yes = True       ' 接続は問題なし

      '　もし、接続されていなければ
    Else
      ' Repeats until a check succeeds or the user answers No. Each Yes waits one second and then
      ' tests again.
      Do Until is_Connected_Yes = True
        If System.Windows.Forms.MessageBox.Show(
             "インターネットに接続されていないか、あるいは" + vbCr _
           + "サーバーとの接続に時間がかかっている可能性があります。" + vbCr _
           + "再試行しますか？",
            "WULF2",
            System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then '　再試行するなら

          ' The wait runs on the UI thread, so the form does not respond during it.
          System.Threading.Thread.Sleep(1000)  ' 1秒待機

          ' 接続チェック
          If fnc_IsInternetConnected() = True Then
            is_Connected_Yes = True
          End If

        Else ' もし再試行しないなら
          ' Leaving with False makes the Load handler skip the version check and do nothing more.
          is_Connected_Yes = False
          Exit Sub
        End If
      Loop
    End If
  End Sub

  '----------------------------------------------------------------------
  '                       接続チェック ファンクション
  '----------------------------------------------------------------------
  Public Shared Function fnc_IsInternetConnected() As Boolean
    ' Only the server root is probed, and any successful response counts as connected.
    Dim url = "http://software-maker.example"

    Dim httpWebRequest As System.Net.HttpWebRequest = Nothing
    Dim httpWebResponse As System.Net.HttpWebResponse = Nothing

    Try
      httpWebRequest = CType(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest)
      ' HEAD requests headers only, so no page body is transferred.
      httpWebRequest.Method = "HEAD"

      ' GetResponse throws on network failures and on error status codes such as 404, and the
      ' Catch turns either into False.
      httpWebResponse = CType(httpWebRequest.GetResponse(), System.Net.HttpWebResponse)
      Return True

    Catch
      Return False

    Finally
      ' Finally runs after either Return, so a response that was received is closed in both cases.
      If httpWebResponse IsNot Nothing Then
        httpWebResponse.Close()
      End If
    End Try
  End Function

  '----------------------------------------------------------------------
  '                        マウスが重なれば
  '----------------------------------------------------------------------
  Private Sub btn_Execute_Update_MouseEnter(ByVal sender As Object, _
   ByVal e As System.EventArgs) Handles btn_Execute_Update.MouseEnter
    ' Hover highlight for the execute button.
    btn_Execute_Update.BackColor = Color.Yellow
  End Sub

  '----------------------------------------------------------------------
  '                       マウスが外れていれば
  '----------------------------------------------------------------------
  Private Sub btn_Execute_Update_MouseLeave(ByVal sender As Object, _
   ByVal e As System.EventArgs) Handles btn_Execute_Update.MouseLeave
    ' Restores the green the button has when an update is available.
    btn_Execute_Update.BackColor = Color.YellowGreen
  End Sub


  '----------------------------------------------------------------------
  '                        マウスが重なれば
  '----------------------------------------------------------------------
  Private Sub btn_Close_MouseEnter(ByVal sender As Object, _
   ByVal e As System.EventArgs) Handles btn_Close.MouseEnter
    ' Hover highlight for the close button.
    btn_Close.BackColor = Color.Yellow
  End Sub

  '----------------------------------------------------------------------
  '                       マウスが外れていれば
  '----------------------------------------------------------------------
  Private Sub btn_Close_MouseLeave(ByVal sender As Object, _
   ByVal e As System.EventArgs) Handles btn_Close.MouseLeave
    ' Leaving always sets green, even when Close was greyed at load because an update exists.
    btn_Close.BackColor = Color.YellowGreen
  End Sub

End Class
