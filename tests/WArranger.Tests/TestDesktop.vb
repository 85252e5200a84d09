<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Pumps the test thread's message loop, where the program's forms and timers live.
''' </summary>
Public Module TestDesktop

    ''' <summary>
    ''' Processes messages until the condition holds or ten seconds pass; returns the condition.
    ''' </summary>
    Public Function fnc_Wait_Until(condition As Func(Of Boolean)) As Boolean
        Dim limit = Date.Now.AddSeconds(10)
        Do Until condition() OrElse Date.Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    ''' <summary>
    ''' Runs the action and answers each message box it shows with its last button (OK, or No);
    ''' returns their captions in order.
    ''' </summary>
    Public Function fnc_Answer_MessageBoxes(action As Action) As List(Of String)
        Dim captions As New List(Of String)
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm").ToList()
                    captions.Add(box.Text)
                    box.Controls.OfType(Of Button).Last().PerformClick()
                Next
            End Sub
        closer.Start()
        Try
            action()
        Finally
            closer.Stop()
        End Try
        Return captions
    End Function

    Public ReadOnly Property Main As WArranger.frm_Main
        Get
            Dim form = WArranger.My.MyProject.Forms.frm_Main
            If Not form.Visible Then form.Show()
            Return form
        End Get
    End Property

    ''' <summary>
    ''' Row index of the process id in the main window's list, or -1.
    ''' </summary>
    Public Function fnc_Row_Of(pid As Integer) As Integer
        For X = 0 To Main.dgv_ProcInfo.RowCount - 1
            If CInt(Main.dgv_ProcInfo(1, X).Value) = pid Then Return X
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Fills the main window's list with ticked rows of this test's own process id and sets a
    ''' 1920x1080 screen with a 40 px taskbar.
    ''' </summary>
    Public Sub prc_Tick_Rows(count As Integer)
        Main.dgv_ProcInfo.Rows.Clear()
        For X = 1 To count
            Main.dgv_ProcInfo.Rows.Add(True, Process.GetCurrentProcess().Id, "test", "test")
        Next
        Main.screenWidth = 1920
        Main.screenHeight = 1080
        Main.taskbarHeight = 40
    End Sub

    ''' <summary>
    ''' On Mono every MainWindowHandle is 0, so the program's windows are the desktop's window 0.
    ''' X, Y, Width and Height hold left, top, right and bottom.
    ''' </summary>
    Public Function fnc_Window_Rect() As Rectangle
        Dim rect As Rectangle
        Assert.True(WArranger.cls_Win32.GetWindowRect(IntPtr.Zero, rect))
        Return rect
    End Function

    <Runtime.InteropServices.DllImport("user32.dll")>
    Public Sub stub_SetKeyState(key As Integer, down As Boolean)
    End Sub

    <Runtime.InteropServices.DllImport("user32.dll")>
    Public Sub stub_SetCursorPos(x As Integer, y As Integer)
    End Sub

End Module
