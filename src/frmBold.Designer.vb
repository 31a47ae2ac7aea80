Partial Class frmBold
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネント一覧をクリーンアップします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btn00 As System.Windows.Forms.Button
    Friend WithEvents btn10 As System.Windows.Forms.Button
    Friend WithEvents btn20 As System.Windows.Forms.Button
    Friend WithEvents btn30 As System.Windows.Forms.Button
    Friend WithEvents btn40 As System.Windows.Forms.Button
    Friend WithEvents btn50 As System.Windows.Forms.Button
    Friend WithEvents btn60 As System.Windows.Forms.Button
    Friend WithEvents btn70 As System.Windows.Forms.Button
    Friend WithEvents btn80 As System.Windows.Forms.Button
    Friend WithEvents btn90 As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btn9 As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn8 As System.Windows.Forms.Button
    Friend WithEvents btn7 As System.Windows.Forms.Button
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn6 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents picSample As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents btn0 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents spnBold As System.Windows.Forms.NumericUpDown

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn00 = New System.Windows.Forms.Button()
        Me.btn10 = New System.Windows.Forms.Button()
        Me.btn20 = New System.Windows.Forms.Button()
        Me.btn30 = New System.Windows.Forms.Button()
        Me.btn40 = New System.Windows.Forms.Button()
        Me.btn50 = New System.Windows.Forms.Button()
        Me.btn60 = New System.Windows.Forms.Button()
        Me.btn70 = New System.Windows.Forms.Button()
        Me.btn80 = New System.Windows.Forms.Button()
        Me.btn90 = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btn9 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btn8 = New System.Windows.Forms.Button()
        Me.btn7 = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn6 = New System.Windows.Forms.Button()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.picSample = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.spnBold = New System.Windows.Forms.NumericUpDown()
        CType(Me.spnBold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(232, 72)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(64, 24)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "ESC"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "10の位"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(64, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "1の位"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn00
        '
        Me.btn00.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn00.Location = New System.Drawing.Point(8, 32)
        Me.btn00.Name = "btn00"
        Me.btn00.Size = New System.Drawing.Size(56, 23)
        Me.btn00.TabIndex = 2
        Me.btn00.TabStop = False
        Me.btn00.Tag = "0"
        Me.btn00.Text = "0"
        '
        'btn10
        '
        Me.btn10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn10.Location = New System.Drawing.Point(8, 56)
        Me.btn10.Name = "btn10"
        Me.btn10.Size = New System.Drawing.Size(56, 23)
        Me.btn10.TabIndex = 3
        Me.btn10.TabStop = False
        Me.btn10.Tag = "1"
        Me.btn10.Text = "1"
        '
        'btn20
        '
        Me.btn20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn20.Location = New System.Drawing.Point(8, 80)
        Me.btn20.Name = "btn20"
        Me.btn20.Size = New System.Drawing.Size(56, 23)
        Me.btn20.TabIndex = 4
        Me.btn20.TabStop = False
        Me.btn20.Tag = "2"
        Me.btn20.Text = "2"
        '
        'btn30
        '
        Me.btn30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn30.Location = New System.Drawing.Point(8, 104)
        Me.btn30.Name = "btn30"
        Me.btn30.Size = New System.Drawing.Size(56, 23)
        Me.btn30.TabIndex = 5
        Me.btn30.TabStop = False
        Me.btn30.Tag = "3"
        Me.btn30.Text = "3"
        '
        'btn40
        '
        Me.btn40.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn40.Location = New System.Drawing.Point(8, 128)
        Me.btn40.Name = "btn40"
        Me.btn40.Size = New System.Drawing.Size(56, 23)
        Me.btn40.TabIndex = 6
        Me.btn40.TabStop = False
        Me.btn40.Tag = "4"
        Me.btn40.Text = "4"
        '
        'btn50
        '
        Me.btn50.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn50.Location = New System.Drawing.Point(8, 152)
        Me.btn50.Name = "btn50"
        Me.btn50.Size = New System.Drawing.Size(56, 23)
        Me.btn50.TabIndex = 7
        Me.btn50.TabStop = False
        Me.btn50.Tag = "5"
        Me.btn50.Text = "5"
        '
        'btn60
        '
        Me.btn60.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn60.Location = New System.Drawing.Point(8, 176)
        Me.btn60.Name = "btn60"
        Me.btn60.Size = New System.Drawing.Size(56, 23)
        Me.btn60.TabIndex = 8
        Me.btn60.TabStop = False
        Me.btn60.Tag = "6"
        Me.btn60.Text = "6"
        '
        'btn70
        '
        Me.btn70.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn70.Location = New System.Drawing.Point(8, 200)
        Me.btn70.Name = "btn70"
        Me.btn70.Size = New System.Drawing.Size(56, 23)
        Me.btn70.TabIndex = 9
        Me.btn70.TabStop = False
        Me.btn70.Tag = "7"
        Me.btn70.Text = "7"
        '
        'btn80
        '
        Me.btn80.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn80.Location = New System.Drawing.Point(8, 224)
        Me.btn80.Name = "btn80"
        Me.btn80.Size = New System.Drawing.Size(56, 23)
        Me.btn80.TabIndex = 10
        Me.btn80.TabStop = False
        Me.btn80.Tag = "8"
        Me.btn80.Text = "8"
        '
        'btn90
        '
        Me.btn90.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn90.Location = New System.Drawing.Point(8, 248)
        Me.btn90.Name = "btn90"
        Me.btn90.Size = New System.Drawing.Size(56, 23)
        Me.btn90.TabIndex = 11
        Me.btn90.TabStop = False
        Me.btn90.Tag = "9"
        Me.btn90.Text = "9"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(232, 32)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(64, 24)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        '
        'btn9
        '
        Me.btn9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn9.Location = New System.Drawing.Point(64, 248)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(56, 23)
        Me.btn9.TabIndex = 11
        Me.btn9.TabStop = False
        Me.btn9.Tag = "9"
        Me.btn9.Text = "9"
        '
        'btn4
        '
        Me.btn4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn4.Location = New System.Drawing.Point(64, 128)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(56, 23)
        Me.btn4.TabIndex = 6
        Me.btn4.TabStop = False
        Me.btn4.Tag = "4"
        Me.btn4.Text = "4"
        '
        'btn3
        '
        Me.btn3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn3.Location = New System.Drawing.Point(64, 104)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(56, 23)
        Me.btn3.TabIndex = 5
        Me.btn3.TabStop = False
        Me.btn3.Tag = "3"
        Me.btn3.Text = "3"
        '
        'btn8
        '
        Me.btn8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn8.Location = New System.Drawing.Point(64, 224)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(56, 23)
        Me.btn8.TabIndex = 10
        Me.btn8.TabStop = False
        Me.btn8.Tag = "8"
        Me.btn8.Text = "8"
        '
        'btn7
        '
        Me.btn7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn7.Location = New System.Drawing.Point(64, 200)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(56, 23)
        Me.btn7.TabIndex = 9
        Me.btn7.TabStop = False
        Me.btn7.Tag = "7"
        Me.btn7.Text = "7"
        '
        'btn5
        '
        Me.btn5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn5.Location = New System.Drawing.Point(64, 152)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(56, 23)
        Me.btn5.TabIndex = 7
        Me.btn5.TabStop = False
        Me.btn5.Tag = "5"
        Me.btn5.Text = "5"
        '
        'btn1
        '
        Me.btn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn1.Location = New System.Drawing.Point(64, 56)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(56, 23)
        Me.btn1.TabIndex = 3
        Me.btn1.TabStop = False
        Me.btn1.Tag = "1"
        Me.btn1.Text = "1"
        '
        'btn2
        '
        Me.btn2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn2.Location = New System.Drawing.Point(64, 80)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(56, 23)
        Me.btn2.TabIndex = 4
        Me.btn2.TabStop = False
        Me.btn2.Tag = "2"
        Me.btn2.Text = "2"
        '
        'btn6
        '
        Me.btn6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn6.Location = New System.Drawing.Point(64, 176)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(56, 23)
        Me.btn6.TabIndex = 8
        Me.btn6.TabStop = False
        Me.btn6.Tag = "6"
        Me.btn6.Text = "6"
        '
        'btn0
        '
        Me.btn0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn0.Location = New System.Drawing.Point(64, 32)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(56, 23)
        Me.btn0.TabIndex = 2
        Me.btn0.TabStop = False
        Me.btn0.Tag = "0"
        Me.btn0.Text = "0"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(144, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 23)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "太さ"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picSample
        '
        Me.picSample.BackColor = System.Drawing.Color.White
        Me.picSample.Location = New System.Drawing.Point(144, 136)
        Me.picSample.Name = "picSample"
        Me.picSample.Size = New System.Drawing.Size(128, 128)
        Me.picSample.TabIndex = 15
        Me.picSample.TabStop = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(144, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 23)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "サンプル"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        '
        'spnBold
        '
        Me.spnBold.Font = New System.Drawing.Font("MS UI Gothic", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spnBold.Location = New System.Drawing.Point(136, 32)
        Me.spnBold.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.spnBold.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spnBold.Name = "spnBold"
        Me.spnBold.Size = New System.Drawing.Size(88, 71)
        Me.spnBold.TabIndex = 17
        Me.spnBold.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.spnBold.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'frmBold
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(306, 280)
        Me.Controls.Add(Me.spnBold)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.picSample)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btn90)
        Me.Controls.Add(Me.btn80)
        Me.Controls.Add(Me.btn70)
        Me.Controls.Add(Me.btn60)
        Me.Controls.Add(Me.btn50)
        Me.Controls.Add(Me.btn40)
        Me.Controls.Add(Me.btn30)
        Me.Controls.Add(Me.btn20)
        Me.Controls.Add(Me.btn10)
        Me.Controls.Add(Me.btn00)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btn9)
        Me.Controls.Add(Me.btn4)
        Me.Controls.Add(Me.btn3)
        Me.Controls.Add(Me.btn8)
        Me.Controls.Add(Me.btn7)
        Me.Controls.Add(Me.btn5)
        Me.Controls.Add(Me.btn1)
        Me.Controls.Add(Me.btn2)
        Me.Controls.Add(Me.btn6)
        Me.Controls.Add(Me.btn0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmBold"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ペンの太さ"
        Me.TopMost = True
        CType(Me.spnBold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
