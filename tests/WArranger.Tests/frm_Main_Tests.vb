''' <summary>
''' Checks the process list against real sleep processes: a listed process keeps its tick across a
''' Timer1 refresh, a newcomer arrives unticked, and a killed process drops out of the list.
''' </summary>
Public Class frm_Main_Tests

    <Fact>
    Public Sub Lists_a_process_keeps_its_tick_across_a_refresh_and_drops_it_once_ended()
        Dim ticked = Process.Start("sleep", "60")
        Dim later As Process = Nothing
        Try
            ' Refreshes every 100 ms fit well within the ten seconds of fnc_Wait_Until; the
            ' Finally block restores the interval from the setting.
            Main.Timer1.Interval = 100
            Assert.True(fnc_Wait_Until(Function() fnc_Row_Of(ticked.Id) >= 0))
            Dim row = fnc_Row_Of(ticked.Id)
            Assert.Equal("sleep", Main.dgv_ProcInfo(2, row).Value)
            ' The tick is set straight on Value, so no edit commit is needed.
            Main.dgv_ProcInfo(0, row).Value = True

            ' A process started after the last refresh shows that Timer1 has refreshed the list.
            later = Process.Start("sleep", "60")
            Assert.True(fnc_Wait_Until(Function() fnc_Row_Of(later.Id) >= 0))
            Assert.Equal(True, Main.dgv_ProcInfo(0, fnc_Row_Of(ticked.Id)).Value)
            Assert.Equal(False, Main.dgv_ProcInfo(0, fnc_Row_Of(later.Id)).Value)

            ticked.Kill()
            ticked.WaitForExit()
            Assert.True(fnc_Wait_Until(Function() fnc_Row_Of(ticked.Id) < 0))
        Finally
            Main.Timer1.Interval = 1000 * WArranger.My.MySettingsProperty.Settings.ProcessInterval
            If Not ticked.HasExited Then ticked.Kill()
            If later IsNot Nothing AndAlso Not later.HasExited Then later.Kill()
        End Try
    End Sub

End Class
