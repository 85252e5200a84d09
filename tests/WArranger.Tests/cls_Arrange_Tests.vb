Imports WArranger.cls_Win32

''' <summary>
''' Every ticked row holds the test's own process id, so all rows lead to one window, and the
''' rectangle read afterwards is where the last row was placed, as left, top, right, bottom.
''' </summary>
Public Class cls_Arrange_Tests

    <Fact>
    Public Sub Cascade_places_the_third_window_at_81_81_with_the_settings_size()
        WArranger.My.MySettingsProperty.Settings.CascadeWidth = 60
        WArranger.My.MySettingsProperty.Settings.CascadeHeight = 40
        prc_Tick_Rows(3)
        ' Windows step 40 px from 1, so the third of three lands at 1 + 2 × 40 = 81.
        Main.btn_Cascade.PerformClick()
        ' 1920 * 60% - 4 = 1148 wide, 1080 * 40% - 40 / 2 = 412 high
        Assert.Equal(New Rectangle(81, 81, 81 + 1148, 81 + 412), fnc_Window_Rect())
    End Sub

    <Fact>
    Public Sub Side_by_side_gives_the_third_of_three_windows_x_1273_and_width_636()
        prc_Tick_Rows(3)
        Main.btn_Horizontal.PerformClick()
        ' The third slot starts two widths in: 1 + 2 × 636 = 1273.
        Assert.Equal(New Rectangle(1273, 1, 1273 + 636, 1 + 1059), fnc_Window_Rect())
    End Sub

    <Fact>
    Public Sub Stacked_gives_the_second_of_two_windows_y_530_and_height_529()
        prc_Tick_Rows(2)
        Main.btn_Vertical.PerformClick()
        Assert.Equal(New Rectangle(1, 530, 1 + 1916, 530 + 529), fnc_Window_Rect())
    End Sub

    <Fact>
    Public Sub Minimize_all_minimizes_the_window()
        ' Show command 1 shows the window normally first, so the click has something to minimize.
        ShowWindowAsync(IntPtr.Zero, 1)
        Main.btn_Minimize_All.PerformClick()
        Assert.True(IsIconic(IntPtr.Zero))
    End Sub

    <Fact>
    Public Sub Restore_minimized_shows_one_ticked_window_again_at_the_cascade_size()
        WArranger.My.MySettingsProperty.Settings.CascadeWidth = 50
        WArranger.My.MySettingsProperty.Settings.CascadeHeight = 50
        ' Show command 7 minimizes the window beforehand; 1920 × 50% - 4 = 956 and 1080 × 50% - 40
        ' / 2 = 520 follow the cascade formula.
        ShowWindowAsync(IntPtr.Zero, 7)
        prc_Tick_Rows(1)
        Main.btn_Restore_Minimized.PerformClick()
        Assert.False(IsIconic(IntPtr.Zero))
        Assert.Equal(New Rectangle(1, 1, 1 + 956, 1 + 520), fnc_Window_Rect())
    End Sub

    <Fact>
    Public Sub Centre_in_front_places_one_window_at_70_percent_with_15_percent_margins()
        prc_Tick_Rows(1)
        Main.btn_TopMost.PerformClick()
        ' 70% of 1920 × 1080 is 1344 × 756, and the 15% margins give 288 and 162.
        Assert.Equal(New Rectangle(288, 162, 288 + 1344, 162 + 756), fnc_Window_Rect())
    End Sub

    <Fact>
    Public Sub A_ticked_process_that_has_ended_is_skipped()
        WArranger.My.MySettingsProperty.Settings.CascadeWidth = 60
        WArranger.My.MySettingsProperty.Settings.CascadeHeight = 40
        Dim ended = Process.Start("true")
        ended.WaitForExit()
        ' The first row has ended; each rectangle is where the job puts the last window.
        Dim rules = {(Main.btn_Cascade, 3, New Rectangle(41, 41, 41 + 1148, 41 + 412)),
                     (Main.btn_Horizontal, 3, New Rectangle(637, 1, 637 + 636, 1 + 1059)),
                     (Main.btn_Vertical, 3, New Rectangle(1, 353, 1 + 1916, 353 + 352)),
                     (Main.btn_Restore_Minimized, 3, New Rectangle(41, 41, 41 + 1148, 41 + 412)),
                     (Main.btn_TopMost, 1, New Rectangle(5, 6, 12, 14))}
        ' The ended row takes no place, but it still counts toward the size: three rows still give
        ' 636-wide and 352-high slots, while the last window sits only one step from the start,
        ' e.g. 1 + 636 = 637.
        For Each rule In rules
            ' MoveWindow takes a width and a height, so 5, 6, 7, 8 reads back as 5, 6, 12, 14; a
            ' job that skips every row leaves the window there.
            MoveWindow(IntPtr.Zero, 5, 6, 7, 8, True)
            prc_Tick_Rows(rule.Item2)
            Main.dgv_ProcInfo(1, 0).Value = ended.Id
            rule.Item1.PerformClick()
            Assert.Equal(rule.Item3, fnc_Window_Rect())
        Next
    End Sub

    <Fact>
    Public Sub Too_few_or_too_many_ticks_show_the_message_and_move_nothing()
        ' One tick is too few for cascade and side by side, and none is too few for stacked.
        ' Centre in front rejects both 0 and 2. Each case shows one box with the given caption and
        ' moves nothing.
        Dim rules = {(Main.btn_Cascade, 1, "窓ならべ"), (Main.btn_Horizontal, 1, "窓ならべ"), (Main.btn_Vertical, 0, "窓ならべ"),
                     (Main.btn_TopMost, 0, "ならべ替え"), (Main.btn_TopMost, 2, "ならべ替え")}
        For Each rule In rules
            MoveWindow(IntPtr.Zero, 5, 6, 7, 8, True)
            prc_Tick_Rows(rule.Item2)
            Assert.Equal({rule.Item3}, fnc_Answer_MessageBoxes(Sub() rule.Item1.PerformClick()))
            Assert.Equal(New Rectangle(5, 6, 12, 14), fnc_Window_Rect())
        Next
    End Sub

End Class
