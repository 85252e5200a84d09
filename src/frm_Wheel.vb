Public Class frm_Wheel
    Private sizeVolume As Integer
    Private target_h_wnd As IntPtr
    Dim Is_Error_Exist As Boolean

    Const VK_SHIFT As Long = &H10 'SHIFTキー 
    Const VK_CONTROL As Long = &H11 'CTRLキー 
    Const VK_MENU As Long = &H12 'ALTキー  
    Const VK_LSHIFT As Long = &HA0 '左SHIFTキー 
    Const VK_RSHIFT As Long = &HA1 '右SHIFTキー 
    Const VK_LCONTROL As Long = &HA2 '左CTRLキー 
    Const VK_RCONTROL As Long = &HA3 '右CTRLキー  

    ''' <summary>
    ''' Only the client area counts; the title bar and borders return False.
    ''' </summary>
    Public Shared Function ContainsMouseCursor(ByVal control As Control) As Boolean

        If control.ClientRectangle.Contains(control.PointToClient(Cursor.Position)) Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub rbt_Valid_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbt_Valid.CheckedChanged
        If rbt_Valid.Checked Then
            AddHandler Me.MouseWheel, New System.Windows.Forms.MouseEventHandler(AddressOf Handle_MouseWheel)

            grp_Size.BackColor = System.Drawing.Color.Yellow
        End If
    End Sub

    Private Sub rbt_Void_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbt_Void.CheckedChanged
        If rbt_Void.Checked Then
            RemoveHandler Me.MouseWheel, New System.Windows.Forms.MouseEventHandler(AddressOf Handle_MouseWheel)
            grp_Size.BackColor = System.Drawing.Color.WhiteSmoke
        End If
    End Sub


    Public Sub Handle_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Wheel events are ignored while the cursor is over this form or the main form, so neither
        ' settings window is ever the resize target.
        If (ContainsMouseCursor(Me) OrElse ContainsMouseCursor(frm_Main)) = True Then
            Exit Sub

        End If

        'マウスカーソルがあるコントロールのサイズを変更する

        Dim tmp_Direction As String

        If e.Delta > 0 Then
            tmp_Direction = "：ホイール 上方向"
        Else
            tmp_Direction = "：ホイール 下方向"
        End If


        ' One notch gives a Delta of 120 (WHEEL_DELTA), so a unit of 5 yields 5 per notch up and
        ' -5 per notch down.
        sizeVolume = e.Delta * Convert.ToInt32(nud_WheelUnit.Value) \ 120 '１目盛りの移動量

        ' Each branch looks up the target and resizes it in its own direction.
        ' The three key checks are independent, so each held key shows its own message.
        If cls_Win32.GetAsyncKeyState(VK_LSHIFT) Then
            MessageBox.Show("左 Shift：水平方向の拡大・縮小：" + tmp_Direction)

            Call prc_Get_Target_PID()     '処理対象のプロセスID取得

            If Is_Error_Exist = False Then
                Call prc_Change_Size(True, False)        'ウィンドウのサイズを変更する

            End If

        End If

        If cls_Win32.GetAsyncKeyState(VK_RSHIFT) Then '右シフトキー 
            MessageBox.Show("右 Shift：垂直方向の拡大・縮小：" + tmp_Direction)

            Call prc_Get_Target_PID()

            If Is_Error_Exist = False Then
                Call prc_Change_Size(False, True)
            End If
        End If

        If cls_Win32.GetAsyncKeyState(VK_MENU) Then 'ALTキー 
            MessageBox.Show("Alt：両方（水平・垂直）の拡大・縮小：" + tmp_Direction)

            Call prc_Get_Target_PID()

            If Is_Error_Exist = False Then
                Call prc_Change_Size(True, True)
            End If
        End If

    End Sub

    Private Sub prc_Get_Target_PID()
        ' Reset on each call so an earlier failure does not block later wheel events.
        Is_Error_Exist = False

        Dim mouse_Point As New Point

        If cls_Win32.GetCursorPos(mouse_Point) = False Then
            Is_Error_Exist = True
            Exit Sub
        End If

        'システム上で任意の座標に存在するウィンドウのハンドルを取得する
        target_h_wnd = cls_Win32.WindowFromPoint(mouse_Point)

        If target_h_wnd.ToInt32 <= 0 Then
            Is_Error_Exist = True
            Exit Sub
        End If

        Dim target_PID As UInt32

        target_PID = 999999

        cls_Win32.GetWindowThreadProcessId(target_h_wnd, target_PID)

        MessageBox.Show("マウスポインタのあるプロセスID=" + CStr(target_PID))
    End Sub

    ''' <summary>
    ''' Resizes the window found by prc_Get_Target_PID in place by sizeVolume: its width, its
    ''' height or both.
    ''' </summary>
    Private Sub prc_Change_Size(is_Horizontal As Boolean, is_Vertical As Boolean)

        Dim target_Rect As Rectangle

        If cls_Win32.GetWindowRect(target_h_wnd, target_Rect) = False Then Exit Sub

        ' GetWindowRect fills X, Y, Width, Height with left, top, right, bottom.
        Dim new_Width As Integer = target_Rect.Width - target_Rect.X
        Dim new_Height As Integer = target_Rect.Height - target_Rect.Y

        If is_Horizontal Then new_Width += sizeVolume
        If is_Vertical Then new_Height += sizeVolume

        cls_Win32.MoveWindow(target_h_wnd, target_Rect.X, target_Rect.Y, new_Width, new_Height, True)

    End Sub

End Class
