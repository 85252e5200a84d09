<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Settings
    Inherits System.Windows.Forms.Form

    'Form は dispose をオーバーライドして、コンポーネントの一覧をクリーンアップします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Settings))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grp_Cascade_Size = New System.Windows.Forms.GroupBox()
        Me.cmb_Cascade_Width = New System.Windows.Forms.ComboBox()
        Me.cmb_Cascade_Height = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pct_Cascade = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmb_Process_Interval = New System.Windows.Forms.ComboBox()
        Me.grp_Process_Interval = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.grp_Cascade_Size.SuspendLayout()
        CType(Me.pct_Cascade, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Process_Interval.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(141, 79)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(165, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ウィンドウの高さ：　画面の"
        '
        'grp_Cascade_Size
        '
        Me.grp_Cascade_Size.BackColor = System.Drawing.Color.White
        Me.grp_Cascade_Size.Controls.Add(Me.cmb_Cascade_Width)
        Me.grp_Cascade_Size.Controls.Add(Me.cmb_Cascade_Height)
        Me.grp_Cascade_Size.Controls.Add(Me.Label6)
        Me.grp_Cascade_Size.Controls.Add(Me.Label5)
        Me.grp_Cascade_Size.Controls.Add(Me.pct_Cascade)
        Me.grp_Cascade_Size.Controls.Add(Me.Label2)
        Me.grp_Cascade_Size.Controls.Add(Me.Label1)
        Me.grp_Cascade_Size.Location = New System.Drawing.Point(25, 25)
        Me.grp_Cascade_Size.Margin = New System.Windows.Forms.Padding(4)
        Me.grp_Cascade_Size.Name = "grp_Cascade_Size"
        Me.grp_Cascade_Size.Padding = New System.Windows.Forms.Padding(4)
        Me.grp_Cascade_Size.Size = New System.Drawing.Size(438, 125)
        Me.grp_Cascade_Size.TabIndex = 0
        Me.grp_Cascade_Size.TabStop = False
        Me.grp_Cascade_Size.Text = "カスケード"
        '
        'cmb_Cascade_Width
        '
        Me.cmb_Cascade_Width.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Cascade_Width.FormattingEnabled = True
        Me.cmb_Cascade_Width.Items.AddRange(New Object() {"40", "50", "60", "70", "80"})
        Me.cmb_Cascade_Width.Location = New System.Drawing.Point(310, 34)
        Me.cmb_Cascade_Width.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_Cascade_Width.Name = "cmb_Cascade_Width"
        Me.cmb_Cascade_Width.Size = New System.Drawing.Size(62, 27)
        Me.cmb_Cascade_Width.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmb_Cascade_Width, "カスケード表示する際のウィンドウの幅を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "モニター画面の幅に対する割合を指定します。")
        '
        'cmb_Cascade_Height
        '
        Me.cmb_Cascade_Height.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Cascade_Height.FormattingEnabled = True
        Me.cmb_Cascade_Height.Items.AddRange(New Object() {"40", "50", "60", "70", "80"})
        Me.cmb_Cascade_Height.Location = New System.Drawing.Point(310, 74)
        Me.cmb_Cascade_Height.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_Cascade_Height.Name = "cmb_Cascade_Height"
        Me.cmb_Cascade_Height.Size = New System.Drawing.Size(62, 27)
        Me.cmb_Cascade_Height.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmb_Cascade_Height, "カスケード表示する際のウィンドウの高さを指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "モニター画面の高さに対する割合を指定します。")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(378, 79)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 19)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "％"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(378, 39)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 19)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "％"
        '
        'pct_Cascade
        '
        Me.pct_Cascade.BackgroundImage = My.Resources.Resources.pct_Cascade
        Me.pct_Cascade.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pct_Cascade.Location = New System.Drawing.Point(24, 26)
        Me.pct_Cascade.Margin = New System.Windows.Forms.Padding(4)
        Me.pct_Cascade.Name = "pct_Cascade"
        Me.pct_Cascade.Size = New System.Drawing.Size(101, 86)
        Me.pct_Cascade.TabIndex = 4
        Me.pct_Cascade.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(141, 39)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(165, 19)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "ウィンドウの幅：　　画面の"
        '
        'ToolTip1
        '
        '
        'cmb_Process_Interval
        '
        Me.cmb_Process_Interval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Process_Interval.FormattingEnabled = True
        Me.cmb_Process_Interval.Items.AddRange(New Object() {"1", "2", "5", "10", "15", "20", "30", "45", "60"})
        Me.cmb_Process_Interval.Location = New System.Drawing.Point(310, 31)
        Me.cmb_Process_Interval.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_Process_Interval.Name = "cmb_Process_Interval"
        Me.cmb_Process_Interval.Size = New System.Drawing.Size(62, 27)
        Me.cmb_Process_Interval.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmb_Process_Interval, "プロセスを自動検知する間隔を指定します。")
        '
        'grp_Process_Interval
        '
        Me.grp_Process_Interval.BackColor = System.Drawing.Color.White
        Me.grp_Process_Interval.Controls.Add(Me.cmb_Process_Interval)
        Me.grp_Process_Interval.Controls.Add(Me.Label4)
        Me.grp_Process_Interval.Controls.Add(Me.Label3)
        Me.grp_Process_Interval.Location = New System.Drawing.Point(25, 169)
        Me.grp_Process_Interval.Margin = New System.Windows.Forms.Padding(4)
        Me.grp_Process_Interval.Name = "grp_Process_Interval"
        Me.grp_Process_Interval.Padding = New System.Windows.Forms.Padding(4)
        Me.grp_Process_Interval.Size = New System.Drawing.Size(438, 75)
        Me.grp_Process_Interval.TabIndex = 1
        Me.grp_Process_Interval.TabStop = False
        Me.grp_Process_Interval.Text = "プロセス 自動検知間隔"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(121, 36)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(179, 19)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "プロセスを自動検知する間隔"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(381, 36)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 19)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "秒ごと"
        '
        'btn_Save
        '
        Me.btn_Save.Location = New System.Drawing.Point(250, 261)
        Me.btn_Save.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(94, 29)
        Me.btn_Save.TabIndex = 2
        Me.btn_Save.Text = "保存"
        Me.btn_Save.UseVisualStyleBackColor = True
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Location = New System.Drawing.Point(369, 261)
        Me.btn_Cancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(94, 29)
        Me.btn_Cancel.TabIndex = 3
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = True
        '
        'frm_Settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Khaki
        Me.ClientSize = New System.Drawing.Size(480, 304)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Save)
        Me.Controls.Add(Me.grp_Process_Interval)
        Me.Controls.Add(Me.grp_Cascade_Size)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Settings"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "設定"
        Me.grp_Cascade_Size.ResumeLayout(False)
        Me.grp_Cascade_Size.PerformLayout()
        CType(Me.pct_Cascade, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Process_Interval.ResumeLayout(False)
        Me.grp_Process_Interval.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents grp_Cascade_Size As GroupBox
    Friend WithEvents cmb_Cascade_Width As ComboBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cmb_Cascade_Height As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents pct_Cascade As PictureBox
    Friend WithEvents grp_Process_Interval As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmb_Process_Interval As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents btn_Save As Button
    Friend WithEvents btn_Cancel As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
End Class
