''' <summary>
''' Checks Save on the default settings dialog. Valid entries reach My.Settings and Timer1 (10 s
''' becomes 10000 ms) and hide the dialog. One empty field blocks the whole save behind a message
''' box.
''' </summary>
Public Class frm_Settings_Tests

    <Fact>
    Public Sub Save_stores_the_three_values_and_sets_the_main_timer()
        Dim settings = WArranger.My.MyProject.Forms.frm_Settings
        settings.prc_Read_MySettings()
        settings.Show()
        settings.cmb_Cascade_Width.Text = "60"
        settings.cmb_Cascade_Height.Text = "70"
        settings.cmb_Process_Interval.Text = "10"
        settings.btn_Save.PerformClick()

        Assert.Equal(60, WArranger.My.MySettingsProperty.Settings.CascadeWidth)
        Assert.Equal(70, WArranger.My.MySettingsProperty.Settings.CascadeHeight)
        Assert.Equal(10, WArranger.My.MySettingsProperty.Settings.ProcessInterval)
        Assert.Equal(10000, Main.Timer1.Interval)
        Assert.False(settings.Visible)
    End Sub

    <Fact>
    Public Sub An_empty_field_shows_its_message_and_changes_nothing()
        WArranger.My.MySettingsProperty.Settings.ProcessInterval = 5
        Dim settings = WArranger.My.MyProject.Forms.frm_Settings
        settings.prc_Read_MySettings()
        settings.Show()
        settings.cmb_Cascade_Width.Text = "80"
        ' This clears the selection of the interval combo.
        settings.cmb_Process_Interval.SelectedIndex = -1

        Assert.Equal({"WArranger"}, fnc_Answer_MessageBoxes(Sub() settings.btn_Save.PerformClick()))
        ' The valid width is not stored either, so the save is all or nothing.
        Assert.NotEqual(80, WArranger.My.MySettingsProperty.Settings.CascadeWidth)
        Assert.Equal(5, WArranger.My.MySettingsProperty.Settings.ProcessInterval)
        Assert.True(settings.Visible)
        ' Cancel closes the dialog before the next test uses it.
        settings.btn_Cancel.PerformClick()
    End Sub

End Class
