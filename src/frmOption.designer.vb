<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOption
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdSansyo5 = New System.Windows.Forms.Button()
        Me.txtExeName5 = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdSansyo4 = New System.Windows.Forms.Button()
        Me.txtExeName4 = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdSansyo3 = New System.Windows.Forms.Button()
        Me.txtExeName3 = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdSansyo2 = New System.Windows.Forms.Button()
        Me.txtExeName2 = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdSansyo1 = New System.Windows.Forms.Button()
        Me.txtExeName1 = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdSansyo0 = New System.Windows.Forms.Button()
        Me.txtOutForderName = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtInterval = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.chkLog = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdSansyo5)
        Me.GroupBox1.Controls.Add(Me.txtExeName5)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cmdSansyo4)
        Me.GroupBox1.Controls.Add(Me.txtExeName4)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmdSansyo3)
        Me.GroupBox1.Controls.Add(Me.txtExeName3)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cmdSansyo2)
        Me.GroupBox1.Controls.Add(Me.txtExeName2)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmdSansyo1)
        Me.GroupBox1.Controls.Add(Me.txtExeName1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 124)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(705, 318)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "起動設定"
        '
        'cmdSansyo5
        '
        Me.cmdSansyo5.Location = New System.Drawing.Point(627, 274)
        Me.cmdSansyo5.Name = "cmdSansyo5"
        Me.cmdSansyo5.Size = New System.Drawing.Size(67, 33)
        Me.cmdSansyo5.TabIndex = 14
        Me.cmdSansyo5.Text = "参照(&5)"
        Me.cmdSansyo5.UseVisualStyleBackColor = True
        '
        'txtExeName5
        '
        Me.txtExeName5.BackColor = System.Drawing.Color.White
        Me.txtExeName5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtExeName5.Location = New System.Drawing.Point(18, 280)
        Me.txtExeName5.Name = "txtExeName5"
        Me.txtExeName5.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtExeName5.OutBackColor = System.Drawing.Color.White
        Me.txtExeName5.Size = New System.Drawing.Size(603, 22)
        Me.txtExeName5.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 262)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(195, 15)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "メモ登録通知 （patient_memo）"
        '
        'cmdSansyo4
        '
        Me.cmdSansyo4.Location = New System.Drawing.Point(627, 217)
        Me.cmdSansyo4.Name = "cmdSansyo4"
        Me.cmdSansyo4.Size = New System.Drawing.Size(67, 33)
        Me.cmdSansyo4.TabIndex = 11
        Me.cmdSansyo4.Text = "参照(&4)"
        Me.cmdSansyo4.UseVisualStyleBackColor = True
        '
        'txtExeName4
        '
        Me.txtExeName4.BackColor = System.Drawing.Color.White
        Me.txtExeName4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtExeName4.Location = New System.Drawing.Point(18, 223)
        Me.txtExeName4.Name = "txtExeName4"
        Me.txtExeName4.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtExeName4.OutBackColor = System.Drawing.Color.White
        Me.txtExeName4.Size = New System.Drawing.Size(603, 22)
        Me.txtExeName4.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 205)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(260, 15)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "入退院登録通知 （patient_hospital_stay）"
        '
        'cmdSansyo3
        '
        Me.cmdSansyo3.Location = New System.Drawing.Point(627, 164)
        Me.cmdSansyo3.Name = "cmdSansyo3"
        Me.cmdSansyo3.Size = New System.Drawing.Size(67, 33)
        Me.cmdSansyo3.TabIndex = 8
        Me.cmdSansyo3.Text = "参照(&3)"
        Me.cmdSansyo3.UseVisualStyleBackColor = True
        '
        'txtExeName3
        '
        Me.txtExeName3.BackColor = System.Drawing.Color.White
        Me.txtExeName3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtExeName3.Location = New System.Drawing.Point(18, 170)
        Me.txtExeName3.Name = "txtExeName3"
        Me.txtExeName3.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtExeName3.OutBackColor = System.Drawing.Color.White
        Me.txtExeName3.Size = New System.Drawing.Size(603, 22)
        Me.txtExeName3.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(226, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "診療行為通知 （patient_accountn）"
        '
        'cmdSansyo2
        '
        Me.cmdSansyo2.Location = New System.Drawing.Point(627, 107)
        Me.cmdSansyo2.Name = "cmdSansyo2"
        Me.cmdSansyo2.Size = New System.Drawing.Size(67, 33)
        Me.cmdSansyo2.TabIndex = 5
        Me.cmdSansyo2.Text = "参照(&2)"
        Me.cmdSansyo2.UseVisualStyleBackColor = True
        '
        'txtExeName2
        '
        Me.txtExeName2.BackColor = System.Drawing.Color.White
        Me.txtExeName2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtExeName2.Location = New System.Drawing.Point(18, 113)
        Me.txtExeName2.Name = "txtExeName2"
        Me.txtExeName2.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtExeName2.OutBackColor = System.Drawing.Color.White
        Me.txtExeName2.Size = New System.Drawing.Size(603, 22)
        Me.txtExeName2.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(227, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "患者登録通知（patient_infomation）"
        '
        'cmdSansyo1
        '
        Me.cmdSansyo1.Location = New System.Drawing.Point(627, 51)
        Me.cmdSansyo1.Name = "cmdSansyo1"
        Me.cmdSansyo1.Size = New System.Drawing.Size(67, 33)
        Me.cmdSansyo1.TabIndex = 2
        Me.cmdSansyo1.Text = "参照(&1)"
        Me.cmdSansyo1.UseVisualStyleBackColor = True
        '
        'txtExeName1
        '
        Me.txtExeName1.BackColor = System.Drawing.Color.White
        Me.txtExeName1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtExeName1.Location = New System.Drawing.Point(18, 57)
        Me.txtExeName1.Name = "txtExeName1"
        Me.txtExeName1.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtExeName1.OutBackColor = System.Drawing.Color.White
        Me.txtExeName1.Size = New System.Drawing.Size(603, 22)
        Me.txtExeName1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(174, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "受付通知（patient_accept）"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkLog)
        Me.GroupBox2.Controls.Add(Me.cmdSansyo0)
        Me.GroupBox2.Controls.Add(Me.txtOutForderName)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtInterval)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 20)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(705, 89)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "仕様設定"
        '
        'cmdSansyo0
        '
        Me.cmdSansyo0.Location = New System.Drawing.Point(627, 52)
        Me.cmdSansyo0.Name = "cmdSansyo0"
        Me.cmdSansyo0.Size = New System.Drawing.Size(67, 33)
        Me.cmdSansyo0.TabIndex = 6
        Me.cmdSansyo0.Text = "参照(&B)"
        Me.cmdSansyo0.UseVisualStyleBackColor = True
        '
        'txtOutForderName
        '
        Me.txtOutForderName.BackColor = System.Drawing.Color.White
        Me.txtOutForderName.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtOutForderName.Location = New System.Drawing.Point(113, 58)
        Me.txtOutForderName.Name = "txtOutForderName"
        Me.txtOutForderName.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtOutForderName.OutBackColor = System.Drawing.Color.White
        Me.txtOutForderName.Size = New System.Drawing.Size(508, 22)
        Me.txtOutForderName.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 61)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 15)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "出力フォルダー"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(194, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 15)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "(1-60秒)"
        Me.Label7.Visible = False
        '
        'txtInterval
        '
        Me.txtInterval.BackColor = System.Drawing.Color.White
        Me.txtInterval.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtInterval.Location = New System.Drawing.Point(113, 24)
        Me.txtInterval.Name = "txtInterval"
        Me.txtInterval.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtInterval.OutBackColor = System.Drawing.Color.White
        Me.txtInterval.Size = New System.Drawing.Size(59, 22)
        Me.txtInterval.TabIndex = 2
        Me.txtInterval.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 15)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "監視間隔"
        Me.Label6.Visible = False
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(723, 29)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(96, 45)
        Me.cmdSave.TabIndex = 2
        Me.cmdSave.Text = "保存(&S)"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(723, 115)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(96, 45)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'chkLog
        '
        Me.chkLog.AutoSize = True
        Me.chkLog.Location = New System.Drawing.Point(351, 24)
        Me.chkLog.Name = "chkLog"
        Me.chkLog.Size = New System.Drawing.Size(228, 19)
        Me.chkLog.TabIndex = 7
        Me.chkLog.Text = "PushDataの受信データを保存する"
        Me.chkLog.UseVisualStyleBackColor = True
        '
        'frmOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(830, 454)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOption"
        Me.Text = "オプションの設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSansyo3 As System.Windows.Forms.Button
    Friend WithEvents txtExeName3 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdSansyo2 As System.Windows.Forms.Button
    Friend WithEvents txtExeName2 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdSansyo1 As System.Windows.Forms.Button
    Friend WithEvents txtExeName1 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdSansyo5 As System.Windows.Forms.Button
    Friend WithEvents txtExeName5 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdSansyo4 As System.Windows.Forms.Button
    Friend WithEvents txtExeName4 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSansyo0 As System.Windows.Forms.Button
    Friend WithEvents txtOutForderName As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtInterval As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents chkLog As System.Windows.Forms.CheckBox
End Class
