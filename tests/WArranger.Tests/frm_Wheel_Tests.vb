''' <summary>
''' Calls the wheel form's handler directly and reads back a target window. With key &amp;HA0 held,
''' a notch moves the right edge, with &amp;HA1 the bottom edge, and with &amp;H12 both, each by the
''' unit of 5. With the cursor over the wheel or main form, nothing moves.
''' </summary>
Public Class frm_Wheel_Tests

    Private ReadOnly target As New IntPtr(1000)

    ''' <summary>
    ''' Places the target at 100, 100, 400x300 with the stand-in's cursor inside it, holds the key
    ''' and turns the wheel by the delta; returns the target's left, top, right, bottom.
    ''' </summary>
    Private Function fnc_Wheel(key As Integer, delta As Integer, cursorOver As Point) As Rectangle
        Dim wheel = WArranger.My.MyProject.Forms.frm_Wheel
        wheel.nud_WheelUnit.Value = 5
        ' A width of 400 and height of 300 give right 500 and bottom 400, the baseline that every
        ' expected rectangle is compared with.
        WArranger.cls_Win32.MoveWindow(target, 100, 100, 400, 300, True)
        WArranger.cls_Win32.BringWindowToTop(target)
        stub_SetCursorPos(200, 200)
        Cursor.Position = cursorOver
        stub_SetKeyState(key, True)
        Try
            fnc_Answer_MessageBoxes(Sub() wheel.Handle_MouseWheel(wheel, New MouseEventArgs(MouseButtons.None, 0, 0, 0, delta)))
        Finally
            ' The key is released in Finally, so a failed call never leaves it held for later
            ' tests.
            stub_SetKeyState(key, False)
        End Try
        Dim rect As Rectangle
        WArranger.cls_Win32.GetWindowRect(target, rect)
        Return rect
    End Function

    <Fact>
    Public Sub A_notch_resizes_the_window_under_the_cursor_by_the_unit()
        Dim away = New Point(Screen.PrimaryScreen.Bounds.Right - 1, Screen.PrimaryScreen.Bounds.Bottom - 1)
        Assert.Equal(New Rectangle(100, 100, 505, 400), fnc_Wheel(&HA0, 120, away))
        Assert.Equal(New Rectangle(100, 100, 500, 405), fnc_Wheel(&HA1, 120, away))
        Assert.Equal(New Rectangle(100, 100, 505, 405), fnc_Wheel(&H12, 120, away))
        ' A delta of 120 is one notch; -120 turns the other way and shrinks the right edge from
        ' 500 to 495.
        Assert.Equal(New Rectangle(100, 100, 495, 400), fnc_Wheel(&HA0, -120, away))
    End Sub

    <Fact>
    Public Sub Nothing_changes_while_the_cursor_is_over_the_wheel_or_main_form()
        Dim wheel = WArranger.My.MyProject.Forms.frm_Wheel
        wheel.Show()
        For Each form As Form In {wheel, Main}
            Assert.Equal(New Rectangle(100, 100, 500, 400), fnc_Wheel(&H12, 120, form.PointToScreen(New Point(5, 5))))
        Next
        wheel.Hide()
    End Sub

End Class
