<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Wheel
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Wheel))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grp_Size = New System.Windows.Forms.GroupBox()
        Me.lbl_Explanation = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbt_Void = New System.Windows.Forms.RadioButton()
        Me.rbt_Valid = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nud_WheelUnit = New System.Windows.Forms.NumericUpDown()
        Me.grp_Size.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nud_WheelUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(48, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(235, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "垂直（縦）方向　：　右［Shift］+ ホイール"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(48, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(238, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "水平（横）方向　：　左［Shift］+ ホイール"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(48, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(212, 15)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "水平・垂直 両方　：　［Alt］＋ ホイール"
        '
        'grp_Size
        '
        Me.grp_Size.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grp_Size.Controls.Add(Me.Label3)
        Me.grp_Size.Controls.Add(Me.Label2)
        Me.grp_Size.Controls.Add(Me.Label4)
        Me.grp_Size.ForeColor = System.Drawing.Color.Blue
        Me.grp_Size.Location = New System.Drawing.Point(20, 80)
        Me.grp_Size.Name = "grp_Size"
        Me.grp_Size.Size = New System.Drawing.Size(370, 120)
        Me.grp_Size.TabIndex = 1
        Me.grp_Size.TabStop = False
        Me.grp_Size.Text = "ウィンドウのサイズ変更"
        '
        'lbl_Explanation
        '
        Me.lbl_Explanation.AutoSize = True
        Me.lbl_Explanation.Location = New System.Drawing.Point(72, 19)
        Me.lbl_Explanation.Name = "lbl_Explanation"
        Me.lbl_Explanation.Size = New System.Drawing.Size(241, 45)
        Me.lbl_Explanation.TabIndex = 0
        Me.lbl_Explanation.Text = "キーとマウスホイールの組み合わせで、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "任意のウィンドウのサイズを変更できます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "［有効にする］［無効にする］を選んでください。"
        Me.lbl_Explanation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.rbt_Void)
        Me.Panel1.Controls.Add(Me.rbt_Valid)
        Me.Panel1.Location = New System.Drawing.Point(64, 268)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(276, 40)
        Me.Panel1.TabIndex = 4
        '
        'rbt_Void
        '
        Me.rbt_Void.AutoSize = True
        Me.rbt_Void.Location = New System.Drawing.Point(151, 9)
        Me.rbt_Void.Name = "rbt_Void"
        Me.rbt_Void.Size = New System.Drawing.Size(77, 19)
        Me.rbt_Void.TabIndex = 1
        Me.rbt_Void.TabStop = True
        Me.rbt_Void.Text = "無効にする"
        Me.rbt_Void.UseVisualStyleBackColor = True
        '
        'rbt_Valid
        '
        Me.rbt_Valid.AutoSize = True
        Me.rbt_Valid.Location = New System.Drawing.Point(41, 9)
        Me.rbt_Valid.Name = "rbt_Valid"
        Me.rbt_Valid.Size = New System.Drawing.Size(77, 19)
        Me.rbt_Valid.TabIndex = 0
        Me.rbt_Valid.TabStop = True
        Me.rbt_Valid.Text = "有効にする"
        Me.rbt_Valid.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(60, 220)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(195, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "ホイールの１目盛りで拡大・縮小する量"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nud_WheelUnit
        '
        Me.nud_WheelUnit.Location = New System.Drawing.Point(261, 216)
        Me.nud_WheelUnit.Name = "nud_WheelUnit"
        Me.nud_WheelUnit.Size = New System.Drawing.Size(63, 23)
        Me.nud_WheelUnit.TabIndex = 5
        Me.nud_WheelUnit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frm_Wheel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(408, 331)
        Me.Controls.Add(Me.nud_WheelUnit)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbl_Explanation)
        Me.Controls.Add(Me.grp_Size)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Wheel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ホイール機能"
        Me.grp_Size.ResumeLayout(False)
        Me.grp_Size.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nud_WheelUnit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents grp_Size As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Explanation As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rbt_Void As System.Windows.Forms.RadioButton
    Friend WithEvents rbt_Valid As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nud_WheelUnit As System.Windows.Forms.NumericUpDown
End Class
