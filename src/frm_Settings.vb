''' <summary>
''' Dialog for three values stored in My.Settings: cascade width, cascade height and a process
''' interval in seconds. prc_Read_MySettings fills the combo boxes from the settings, and
''' substitutes defaults for zeros. Calling it before the form loads keeps Load from replacing the
''' texts with the first list items. Save writes all three values back, applies the interval to
''' frm_Main's Timer1 and closes the form. Cancel closes without saving.
''' </summary>
Public Class frm_Settings

    Private Sub frm_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'cmb_Cascadeが空の時に、デフォルト値を設定する。
        If cmb_Cascade_Width.Text = "" Then
            cmb_Cascade_Width.SelectedIndex = 0
        End If
        If cmb_Cascade_Height.Text = "" Then
            cmb_Cascade_Height.SelectedIndex = 0
        End If

    End Sub

    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click

        If cmb_Cascade_Width.Text.Length = 0 OrElse cmb_Cascade_Height.Text.Length = 0 OrElse cmb_Process_Interval.Text.Length = 0 Then
            MessageBox.Show("未入力があります。値を指定してください。", "WArranger")
        Else
            My.Settings.CascadeWidth = CInt(cmb_Cascade_Width.Text)
            My.Settings.CascadeHeight = CInt(cmb_Cascade_Height.Text)
            My.Settings.ProcessInterval = CInt(cmb_Process_Interval.Text)
            ' Seconds become milliseconds, so an interval of 5 gives 5000.
            My.Forms.frm_Main.Timer1.Interval = 1000 * My.Settings.ProcessInterval
            Me.Close()
        End If

    End Sub

    Private Sub btn_Cancel_Click(sender As Object, e As EventArgs) Handles btn_Cancel.Click
        Me.Close()
    End Sub

    Public Sub prc_Read_MySettings()

        ' A stored zero is replaced before display and kept in My.Settings, e.g. a ProcessInterval
        ' of 0 becomes 5.
        If My.Settings.CascadeWidth = 0 Then My.Settings.CascadeWidth = 40
        If My.Settings.CascadeHeight = 0 Then My.Settings.CascadeHeight = 40
        If My.Settings.ProcessInterval = 0 Then My.Settings.ProcessInterval = 5

        cmb_Cascade_Width.Text = My.Settings.CascadeWidth.ToString
        cmb_Cascade_Height.Text = My.Settings.CascadeHeight.ToString
        cmb_Process_Interval.Text = My.Settings.ProcessInterval.ToString

    End Sub

    Private Sub btn_Save_MouseEnter(sender As Object, e As EventArgs) Handles btn_Save.MouseEnter
        ' Yellow shows hover, and Khaki is restored on leave. Cancel uses the same pair.
        btn_Save.BackColor = Color.Yellow
    End Sub

    Private Sub btn_Save_MouseLeave(sender As Object, e As EventArgs) Handles btn_Save.MouseLeave
        btn_Save.BackColor = Color.Khaki
    End Sub

    Private Sub btn_Cancel_MouseEnter(sender As Object, e As EventArgs) Handles btn_Cancel.MouseEnter
        btn_Cancel.BackColor = Color.Yellow
    End Sub

    Private Sub btn_Cancel_MouseLeave(sender As Object, e As EventArgs) Handles btn_Cancel.MouseLeave
        btn_Cancel.BackColor = Color.Khaki
    End Sub

End Class
