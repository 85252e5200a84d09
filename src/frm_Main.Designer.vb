<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Main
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
        Me.components = New System.ComponentModel.Container()
        Me.dgv_ProcInfo = New System.Windows.Forms.DataGridView()
        Me.col_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.col_PID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_ProcName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_Title = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_Cascade = New System.Windows.Forms.Button()
        Me.btn_Horizontal = New System.Windows.Forms.Button()
        Me.btn_Vertical = New System.Windows.Forms.Button()
        Me.btn_Minimize_All = New System.Windows.Forms.Button()
        Me.btn_Restore_Minimized = New System.Windows.Forms.Button()
        Me.btn_TopMost = New System.Windows.Forms.Button()
        Me.btn_Settings = New System.Windows.Forms.Button()
        Me.btn_Wheel = New System.Windows.Forms.Button()
        Me.btn_LiveUpdate = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.dgv_ProcInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv_ProcInfo
        '
        Me.dgv_ProcInfo.AllowUserToAddRows = False
        Me.dgv_ProcInfo.AllowUserToDeleteRows = False
        Me.dgv_ProcInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_ProcInfo.BackgroundColor = System.Drawing.Color.White
        Me.dgv_ProcInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_Check, Me.col_PID, Me.col_ProcName, Me.col_Title})
        Me.dgv_ProcInfo.Location = New System.Drawing.Point(12, 12)
        Me.dgv_ProcInfo.Name = "dgv_ProcInfo"
        Me.dgv_ProcInfo.RowHeadersVisible = False
        Me.dgv_ProcInfo.Size = New System.Drawing.Size(560, 382)
        Me.dgv_ProcInfo.TabIndex = 0
        '
        'col_Check
        '
        Me.col_Check.HeaderText = "選択"
        Me.col_Check.Name = "col_Check"
        Me.col_Check.Width = 50
        '
        'col_PID
        '
        Me.col_PID.HeaderText = "プロセスID"
        Me.col_PID.Name = "col_PID"
        Me.col_PID.ReadOnly = True
        Me.col_PID.Width = 80
        '
        'col_ProcName
        '
        Me.col_ProcName.HeaderText = "プロセス名"
        Me.col_ProcName.Name = "col_ProcName"
        Me.col_ProcName.ReadOnly = True
        Me.col_ProcName.Width = 140
        '
        'col_Title
        '
        Me.col_Title.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.col_Title.HeaderText = "ウィンドウタイトル"
        Me.col_Title.Name = "col_Title"
        Me.col_Title.ReadOnly = True
        '
        'btn_Cascade
        '
        Me.btn_Cascade.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Cascade.Location = New System.Drawing.Point(586, 12)
        Me.btn_Cascade.Name = "btn_Cascade"
        Me.btn_Cascade.Size = New System.Drawing.Size(162, 30)
        Me.btn_Cascade.TabIndex = 1
        Me.btn_Cascade.Text = "カスケード"
        Me.btn_Cascade.UseVisualStyleBackColor = True
        '
        'btn_Horizontal
        '
        Me.btn_Horizontal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Horizontal.Location = New System.Drawing.Point(586, 50)
        Me.btn_Horizontal.Name = "btn_Horizontal"
        Me.btn_Horizontal.Size = New System.Drawing.Size(162, 30)
        Me.btn_Horizontal.TabIndex = 2
        Me.btn_Horizontal.Text = "左右にならべる"
        Me.btn_Horizontal.UseVisualStyleBackColor = True
        '
        'btn_Vertical
        '
        Me.btn_Vertical.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Vertical.Location = New System.Drawing.Point(586, 88)
        Me.btn_Vertical.Name = "btn_Vertical"
        Me.btn_Vertical.Size = New System.Drawing.Size(162, 30)
        Me.btn_Vertical.TabIndex = 3
        Me.btn_Vertical.Text = "上下にならべる"
        Me.btn_Vertical.UseVisualStyleBackColor = True
        '
        'btn_Minimize_All
        '
        Me.btn_Minimize_All.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Minimize_All.Location = New System.Drawing.Point(586, 126)
        Me.btn_Minimize_All.Name = "btn_Minimize_All"
        Me.btn_Minimize_All.Size = New System.Drawing.Size(162, 30)
        Me.btn_Minimize_All.TabIndex = 4
        Me.btn_Minimize_All.Text = "すべて最小化"
        Me.btn_Minimize_All.UseVisualStyleBackColor = True
        '
        'btn_Restore_Minimized
        '
        Me.btn_Restore_Minimized.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Restore_Minimized.Location = New System.Drawing.Point(586, 164)
        Me.btn_Restore_Minimized.Name = "btn_Restore_Minimized"
        Me.btn_Restore_Minimized.Size = New System.Drawing.Size(162, 30)
        Me.btn_Restore_Minimized.TabIndex = 5
        Me.btn_Restore_Minimized.Text = "最小化を元に戻す"
        Me.btn_Restore_Minimized.UseVisualStyleBackColor = True
        '
        'btn_TopMost
        '
        Me.btn_TopMost.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_TopMost.Location = New System.Drawing.Point(586, 202)
        Me.btn_TopMost.Name = "btn_TopMost"
        Me.btn_TopMost.Size = New System.Drawing.Size(162, 30)
        Me.btn_TopMost.TabIndex = 6
        Me.btn_TopMost.Text = "中央に最前面"
        Me.btn_TopMost.UseVisualStyleBackColor = True
        '
        'btn_Settings
        '
        Me.btn_Settings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Settings.Location = New System.Drawing.Point(586, 260)
        Me.btn_Settings.Name = "btn_Settings"
        Me.btn_Settings.Size = New System.Drawing.Size(162, 30)
        Me.btn_Settings.TabIndex = 7
        Me.btn_Settings.Text = "設定"
        Me.btn_Settings.UseVisualStyleBackColor = True
        '
        'btn_Wheel
        '
        Me.btn_Wheel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Wheel.Location = New System.Drawing.Point(586, 298)
        Me.btn_Wheel.Name = "btn_Wheel"
        Me.btn_Wheel.Size = New System.Drawing.Size(162, 30)
        Me.btn_Wheel.TabIndex = 8
        Me.btn_Wheel.Text = "ホイール機能"
        Me.btn_Wheel.UseVisualStyleBackColor = True
        '
        'btn_LiveUpdate
        '
        Me.btn_LiveUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_LiveUpdate.Location = New System.Drawing.Point(586, 336)
        Me.btn_LiveUpdate.Name = "btn_LiveUpdate"
        Me.btn_LiveUpdate.Size = New System.Drawing.Size(162, 30)
        Me.btn_LiveUpdate.TabIndex = 9
        Me.btn_LiveUpdate.Text = "ライブアップデート"
        Me.btn_LiveUpdate.UseVisualStyleBackColor = True
        '
        'frm_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(760, 406)
        Me.Controls.Add(Me.btn_LiveUpdate)
        Me.Controls.Add(Me.btn_Wheel)
        Me.Controls.Add(Me.btn_Settings)
        Me.Controls.Add(Me.btn_TopMost)
        Me.Controls.Add(Me.btn_Restore_Minimized)
        Me.Controls.Add(Me.btn_Minimize_All)
        Me.Controls.Add(Me.btn_Vertical)
        Me.Controls.Add(Me.btn_Horizontal)
        Me.Controls.Add(Me.btn_Cascade)
        Me.Controls.Add(Me.dgv_ProcInfo)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "frm_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "窓ならべ"
        CType(Me.dgv_ProcInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgv_ProcInfo As System.Windows.Forms.DataGridView
    Friend WithEvents col_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents col_PID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_ProcName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_Title As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btn_Cascade As System.Windows.Forms.Button
    Friend WithEvents btn_Horizontal As System.Windows.Forms.Button
    Friend WithEvents btn_Vertical As System.Windows.Forms.Button
    Friend WithEvents btn_Minimize_All As System.Windows.Forms.Button
    Friend WithEvents btn_Restore_Minimized As System.Windows.Forms.Button
    Friend WithEvents btn_TopMost As System.Windows.Forms.Button
    Friend WithEvents btn_Settings As System.Windows.Forms.Button
    Friend WithEvents btn_Wheel As System.Windows.Forms.Button
    Friend WithEvents btn_LiveUpdate As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
