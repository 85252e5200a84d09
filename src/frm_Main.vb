''' <summary>
''' Lists running processes in a grid with a tick column, refreshes the grid on Timer1 and passes
''' button clicks to a cls_Arrange instance or to the settings, wheel and update forms. Load
''' measures the primary screen, creates myArrange, fills the grid once and only then starts the
''' timer, because each refresh asks myArrange which processes to leave out. Ticks are carried
''' across refreshes by process id, so the rows can be rebuilt while the user's choice survives.
''' </summary>
Public Class frm_Main

    Public screenWidth As Integer
    Public screenHeight As Integer
    Public taskbarHeight As Integer
    Public myURI As String

    ''' <summary>
    ''' cls_Arrange inherits this form, so it is made in Load, never in the constructor.
    ''' </summary>
    Private myArrange As cls_Arrange

    Private Sub frm_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        screenWidth = Screen.PrimaryScreen.Bounds.Width
        screenHeight = Screen.PrimaryScreen.Bounds.Height
        ' The height is derived as the full screen height minus the working-area height, e.g. 1080
        ' - 1040 = 40.
        taskbarHeight = Screen.PrimaryScreen.Bounds.Height - Screen.PrimaryScreen.WorkingArea.Height

        myArrange = New cls_Arrange

        prc_Read_ProcInfo()

        ' ProcessInterval counts seconds and Interval counts milliseconds, so a setting of 5 gives
        ' 5000.
        Timer1.Interval = 1000 * My.Settings.ProcessInterval
        Timer1.Start()

    End Sub

    ''' <summary>
    ''' Lists every process that fnc_Exclude_Process lets through. A tick stays with its process
    ''' id; rows of processes that have ended are dropped.
    ''' </summary>
    Private Sub prc_Read_ProcInfo()

        ' The ticks in column 0 are saved by the ids in column 1 before Clear removes them.
        Dim checkedIds As New List(Of Integer)
        Dim X As Integer

        For X = 0 To dgv_ProcInfo.RowCount - 1
            If dgv_ProcInfo(0, X).Value = True Then
                checkedIds.Add(CInt(dgv_ProcInfo(1, X).Value))
            End If
        Next

        ' Rows follow GetProcesses order, so a row index does not track a process between
        ' refreshes; only the id does.
        dgv_ProcInfo.Rows.Clear()

        For Each myProc As Process In Process.GetProcesses()
            Try
                If Not myArrange.fnc_Exclude_Process(myProc) Then
                    dgv_ProcInfo.Rows.Add(checkedIds.Contains(myProc.Id), myProc.Id, myProc.ProcessName, myProc.MainWindowTitle)
                End If
            Catch ex As InvalidOperationException
                '一覧を作る間に終了したプロセスは載せない
            End Try
        Next

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        prc_Read_ProcInfo()
    End Sub

    'チェックを入れた時点で確定させ、自動検知で消えないようにする
    Private Sub dgv_ProcInfo_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgv_ProcInfo.CurrentCellDirtyStateChanged
        ' The refresh reads Value, which a checkbox cell updates only when its edit is committed.
        dgv_ProcInfo.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub btn_Cascade_Click(sender As Object, e As EventArgs) Handles btn_Cascade.Click
        myArrange.prc_Arrange_Cascade()
    End Sub

    Private Sub btn_Horizontal_Click(sender As Object, e As EventArgs) Handles btn_Horizontal.Click
        myArrange.prc_Arrange_Horizontal()
    End Sub

    Private Sub btn_Vertical_Click(sender As Object, e As EventArgs) Handles btn_Vertical.Click
        myArrange.prc_Arrange_Vertical()
    End Sub

    Private Sub btn_Minimize_All_Click(sender As Object, e As EventArgs) Handles btn_Minimize_All.Click
        myArrange.prc_Arrange_Minimize_All()
    End Sub

    Private Sub btn_Restore_Minimized_Click(sender As Object, e As EventArgs) Handles btn_Restore_Minimized.Click
        myArrange.prc_Arrange_Restore_Minimized()
    End Sub

    Private Sub btn_TopMost_Click(sender As Object, e As EventArgs) Handles btn_TopMost.Click
        myArrange.prc_Arrange_TopMost()
    End Sub

    Private Sub btn_Settings_Click(sender As Object, e As EventArgs) Handles btn_Settings.Click
        ' This is needed before each ShowDialog because a default instance that was only hidden
        ' keeps its fields between openings.
        frm_Settings.prc_Read_MySettings()
        frm_Settings.ShowDialog()
    End Sub

    Private Sub btn_Wheel_Click(sender As Object, e As EventArgs) Handles btn_Wheel.Click
        frm_Wheel.Show()
    End Sub

    Private Sub btn_LiveUpdate_Click(sender As Object, e As EventArgs) Handles btn_LiveUpdate.Click
        ' The form from the previous opening was disposed, so this reference makes a new default
        ' instance and each opening checks the server again.
        frm_LiveUpdate.str_PC_Version = My.Application.Info.Version.ToString
        frm_LiveUpdate.ShowDialog()
        '閉じた画面の状態を次回に持ち越さない
        frm_LiveUpdate.Dispose()
    End Sub

End Class
