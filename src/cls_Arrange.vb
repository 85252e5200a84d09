' Arranges the main windows of the processes checked in the main form's grid: cascading, side by
' side, stacked, or restored to a cascade. It can also put one window in the middle of the screen,
' or minimize the windows of all other running processes. Each arrange method reads the grid's
' check column and process-id column and looks up the process. It restores the window if it is
' minimized, activates it, and places it with MoveWindow. Window sizes come from the screen and
' taskbar sizes held by frm_Main, with cascade sizes scaled by percentage settings. The fields
' below are working state shared by the methods, and each method sets the values it uses before
' its loop.
Imports System.Runtime.InteropServices
Imports WArranger.cls_Win32

Public Class cls_Arrange : Inherits frm_Main

    ''' <summary>
    ''' Filled by prc_Count_Checked, which the cascade, side-by-side and stacked methods call first
    ''' so they can refuse fewer than two rows.
    ''' </summary>
    Dim checkedCnt As Integer
    ''' <summary>
    ''' Number of windows placed so far in the current pass; only moved windows increment it, so
    ''' skipped rows leave no gap in the layout.
    ''' </summary>
    Dim myCnt As Integer
    Dim myX As Integer
    Dim myY As Integer
    Dim myWidth As Integer
    Dim myHeight As Integer
    ''' <summary>
    ''' Added to every computed width, narrowing each window by four pixels.
    ''' </summary>
    Dim offsetWidth As Integer = -4

    Private Const SW_SHOWNORMAL As Integer = 1      '通常表示
    Private Const SW_SHOWMAXIMIZED As Integer = 3   '最大化表示
    Private Const SW_SHOW As Integer = 5            '標準で表示
    Private Const SW_SHOWMINNOACTIVE As Integer = 7 '最小化表示（アクティブにならない）

    ''' <summary>
    ''' Returns True for processes that prc_Arrange_Minimize_All must leave alone: any with the same
    ''' name as this program, Taskmgr, explorer, any without a main window title, and id 0.
    ''' </summary>
    Public Function fnc_Exclude_Process(proc As Process) As Boolean

        If proc.ProcessName = Process.GetCurrentProcess().ProcessName Then
            Return True
        End If

        If proc.ProcessName = "Taskmgr" Then Return True

        If proc.ProcessName = "explorer" Then Return True

        If proc.MainWindowTitle.Length = 0 Then Return True

        If proc.Id = 0 Then Return True

        Return False

    End Function

    Public Sub prc_Arrange_Cascade()

        prc_Count_Checked()

        If checkedCnt <= 1 Then
            MessageBox.Show("ならべ替えの対象がゼロまたは１つなので" & vbCr & "ならべ替えは行いません。", "窓ならべ")
            Exit Sub
        End If

        Dim X As Integer
        Dim myProc As Process

        myX = 1
        myY = 1

        ' Example: a 1920-pixel screen with CascadeWidth 60 gives 1152 - 4 = 1148 wide; a 1080
        ' screen with CascadeHeight 50 and a 40-pixel taskbar gives 540 - 20 = 520 high.
        myWidth = CInt(frm_Main.screenWidth * (My.Settings.CascadeWidth / 100)) + offsetWidth
        myHeight = CInt(frm_Main.screenHeight * (My.Settings.CascadeHeight / 100)) - CInt(frm_Main.taskbarHeight / 2)
        myCnt = 0

        For X = 0 To frm_Main.dgv_ProcInfo.RowCount - 1

            ' Column 0 holds the check box and column 1 the process id.
            If frm_Main.dgv_ProcInfo(0, X).Value = True Then

                ' A process that has exited since the list was filled is skipped.
                Try
                    myProc = Process.GetProcessById(CInt(frm_Main.dgv_ProcInfo(1, X).Value))

                    ' A minimized window is shown normally first so that the move and size apply
                    ' to a visible window.
                    If IsIconic(myProc.MainWindowHandle) Then
                        ShowWindowAsync(myProc.MainWindowHandle, SW_SHOWNORMAL)
                    End If

                    If myProc.Id = 0 Then Continue For

                    If myProc.MainWindowTitle.Length = 0 Then Continue For

                    'ターゲットにフォーカスを与える
                    Debug.WriteLine("プロセス id=" & myProc.Id.ToString())
                    ' Activating each window in grid order leaves each later window above the
                    ' earlier ones, producing the overlapping cascade.
                    AppActivate(myProc.Id)

                    ' Each placed window steps 40 pixels right and down; the third placed window
                    ' (myCnt 2) lands at 81, 81.
                    myX = (40 * myCnt) + 1
                    myY = (40 * myCnt) + 1

                    MoveWindow(myProc.MainWindowHandle, myX, myY, myWidth, myHeight,
                               True)

                    BringWindowToTop(myProc.MainWindowHandle)

                    myCnt += 1
                Catch ex As ArgumentException
                Catch ex As InvalidOperationException
                End Try

            End If

        Next

    End Sub

    Public Sub prc_Arrange_Horizontal()

        Dim X As Integer
        Dim myProc As Process

        prc_Count_Checked()

        If checkedCnt <= 1 Then
            MessageBox.Show("ならべ替えの対象がゼロまたは１つなので" & vbCr & "ならべ替えは行いません。", "窓ならべ")
            Exit Sub
        End If

        myX = 1
        myY = 1

        ' Example: a 1920-pixel screen with three checked rows gives 640 - 4 = 636 per window,
        ' placed at x 1, 637 and 1273.
        myWidth = CInt(frm_Main.screenWidth / checkedCnt) + offsetWidth
        myHeight = frm_Main.screenHeight - CInt(frm_Main.taskbarHeight / 2) - 1
        myCnt = 0

        For X = 0 To frm_Main.dgv_ProcInfo.RowCount - 1

            If frm_Main.dgv_ProcInfo(0, X).Value = True Then

                ' A process that has exited since the list was filled is skipped.
                Try
                    myProc = Process.GetProcessById(CInt(frm_Main.dgv_ProcInfo(1, X).Value))

                    If IsIconic(myProc.MainWindowHandle) Then
                        ShowWindowAsync(myProc.MainWindowHandle, SW_SHOWNORMAL)
                    End If

                    ' Rows whose process has id 0 or an empty name are passed over without
                    ' advancing the position.
                    If myProc.Id <> 0 And myProc.ProcessName.Length > 0 Then

                        AppActivate(myProc.Id)

                        ' The first placed window stays at x 1; each later one starts one width
                        ' further right.
                        If myCnt > 0 Then
                            myX += myWidth
                        End If

                        MoveWindow(myProc.MainWindowHandle, myX, myY, myWidth, myHeight,
                                   True)

                        myCnt += 1

                    End If
                Catch ex As ArgumentException
                Catch ex As InvalidOperationException
                End Try

            End If

        Next

    End Sub

    Public Sub prc_Arrange_Vertical()

        Dim X As Integer
        Dim myProc As Process

        prc_Count_Checked()

        If checkedCnt <= 1 Then
            MessageBox.Show("ならべ替えの対象がゼロまたは１つなので" & vbCr & "ならべ替えは行いません。", "窓ならべ")
            Exit Sub
        End If

        myX = 1
        myY = 1

        myWidth = frm_Main.screenWidth + offsetWidth
        ' Example: height 1080, taskbar 40, three rows: (1080 - 20) / 3 = 353.33, rounded to 353,
        ' minus 1 gives 352, with windows at y 1, 353 and 705.
        myHeight = CInt((frm_Main.screenHeight - (frm_Main.taskbarHeight / 2)) / checkedCnt) - 1
        myCnt = 0

        For X = 0 To frm_Main.dgv_ProcInfo.RowCount - 1

            If frm_Main.dgv_ProcInfo(0, X).Value = True Then

                ' A process that has exited since the list was filled is skipped.
                Try
                    myProc = Process.GetProcessById(CInt(frm_Main.dgv_ProcInfo(1, X).Value))

                    If IsIconic(myProc.MainWindowHandle) Then
                        ShowWindowAsync(myProc.MainWindowHandle, SW_SHOWNORMAL)
                    End If

                    If myProc.Id <> 0 And myProc.ProcessName.Length > 0 Then

                        AppActivate(myProc.Id)

                        ' The first placed window stays at y 1; each later one starts one height
                        ' lower.
                        If myCnt > 0 Then
                            myY += myHeight
                        End If

                        MoveWindow(myProc.MainWindowHandle, myX, myY, myWidth, myHeight,
                                   True)

                        myCnt += 1

                    End If
                Catch ex As ArgumentException
                Catch ex As InvalidOperationException
                End Try

            End If

        Next

    End Sub

    ''' <summary>
    ''' Walks every running process rather than the grid. Windows that are not excluded and not
    ''' already minimized are minimized without taking activation. myCnt is only incremented here
    ''' and is not reset.
    ''' </summary>
    Public Sub prc_Arrange_Minimize_All()

        Dim myProc As Process

        '
        '   現在、起動されているすべてのプロセスを取得する
        '
        For Each myProc In Process.GetProcesses()

            ' A process that exits during the loop is skipped.
            Try
                If fnc_Exclude_Process(myProc) Then

                Else

                    If Not IsIconic(myProc.MainWindowHandle) Then
                        ShowWindowAsync(myProc.MainWindowHandle, SW_SHOWMINNOACTIVE)
                        ' A hung window gets one second, so it cannot freeze the tool.
                        myProc.WaitForInputIdle(1000)
                        myCnt += 1
                    End If

                End If
            Catch ex As InvalidOperationException
            End Try

        Next

    End Sub

    ''' <summary>
    ''' Uses the same sizing and 40-pixel stepping as the cascade but has no minimum-count check, so
    ''' a single checked row is also handled.
    ''' </summary>
    Public Sub prc_Arrange_Restore_Minimized()

        Dim myProc As Process
        Dim X As Integer

        myWidth = CInt(frm_Main.screenWidth * (My.Settings.CascadeWidth / 100)) + offsetWidth
        myHeight = CInt(frm_Main.screenHeight * (My.Settings.CascadeHeight / 100)) - CInt(frm_Main.taskbarHeight / 2)
        myCnt = 0

        For X = 0 To frm_Main.dgv_ProcInfo.RowCount - 1

            If frm_Main.dgv_ProcInfo(0, X).Value = True Then

                ' A process that has exited since the list was filled is skipped.
                Try
                    myProc = Process.GetProcessById(CInt(frm_Main.dgv_ProcInfo(1, X).Value))

                    If myProc.Id <> 0 And myProc.ProcessName.Length > 0 Then

                        ' Shown normal without checking IsIconic, then waits up to one second for the
                        ' process to go idle before moving, so a hung window cannot freeze the tool.
                        ShowWindowAsync(myProc.MainWindowHandle, SW_SHOWNORMAL)
                        myProc.WaitForInputIdle(1000)

                        myX = (40 * myCnt) + 1
                        myY = (40 * myCnt) + 1

                        MoveWindow(myProc.MainWindowHandle, myX, myY, myWidth, myHeight,
                                   True)

                        BringWindowToTop(myProc.MainWindowHandle)

                        myCnt += 1

                    End If
                Catch ex As ArgumentException
                Catch ex As InvalidOperationException
                End Try

            End If

        Next

    End Sub

    ''' <summary>
    ''' Requires exactly one checked row, counted locally instead of through prc_Count_Checked. The
    ''' window is sized to 70% of the screen with a 15% margin at left and top; a 1920 by 1080
    ''' screen gives x 288, y 162, size 1344 by 756.
    ''' </summary>
    Public Sub prc_Arrange_TopMost()

        Dim X As Integer
        Dim myProc As Process
        Dim selectedCnt As Integer = 0

        '
        '   最前面は、ひとつだけしか選択できないようにする
        '
        For X = 0 To frm_Main.dgv_ProcInfo.RowCount - 1
            If frm_Main.dgv_ProcInfo(0, X).Value = True Then
                selectedCnt += 1
            End If
        Next

        If selectedCnt <> 1 Then
            MessageBox.Show("最前面にするときは、１つだけチェックを入れてください。", "ならべ替え")
            Exit Sub
        End If

        myX = CInt(frm_Main.screenWidth * 0.15)
        myY = CInt(frm_Main.screenHeight * 0.15)

        myWidth = CInt(frm_Main.screenWidth * 0.7)
        myHeight = CInt(frm_Main.screenHeight * 0.7)

        For X = 0 To frm_Main.dgv_ProcInfo.RowCount - 1

            If frm_Main.dgv_ProcInfo(0, X).Value = True Then

                ' A process that has exited since the list was filled is skipped.
                Try
                    myProc = Process.GetProcessById(CInt(frm_Main.dgv_ProcInfo(1, X).Value))

                    If IsIconic(myProc.MainWindowHandle) Then
                        ShowWindowAsync(myProc.MainWindowHandle, SW_SHOWNORMAL)
                    End If

                    If myProc.Id <> 0 And myProc.ProcessName.Length > 0 Then

                        AppActivate(myProc.Id)

                        MoveWindow(myProc.MainWindowHandle, myX, myY, myWidth, myHeight,
                               True)

                        BringWindowToTop(myProc.MainWindowHandle)
                        ' Stops after the first window actually placed, so later rows are never
                        ' touched.
                        Exit For

                    End If
                Catch ex As ArgumentException
                Catch ex As InvalidOperationException
                End Try

            End If

        Next

    End Sub

    ''' <summary>
    ''' Counts the rows whose check cell is True and stores the count in checkedCnt for the arrange
    ''' methods that call it.
    ''' </summary>
    Private Sub prc_Count_Checked()

        Dim X As Integer

        checkedCnt = 0

        For X = 0 To frm_Main.dgv_ProcInfo.RowCount - 1
            If frm_Main.dgv_ProcInfo(0, X).Value = True Then
                checkedCnt += 1
            End If
        Next

    End Sub

End Class
