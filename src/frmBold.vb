''' <summary>
''' Lets the user pick a pen width, previews it and saves it to GB.DPen.Size when OK is pressed. The
''' value can be typed into spnBold or built from a tens button and a ones button. nTen and nOne
''' hold those two digits between clicks. The preview is a black circle of that diameter on a white
''' bitmap, and the bitmap must be created on load before PaintSample runs. Text edits start Timer1,
''' and the preview is redrawn on its next tick.
''' </summary>
Public Class frmBold
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent 呼び出しの後で初期化を追加します。

    End Sub

    Private nTen As Short
    Private nOne As Short
    Private mBitmap As Bitmap

    Private Sub frmBold_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mBitmap = New Bitmap(Me.picSample.Width, Me.picSample.Height)
        ' Split the current size into digits, e.g. 37 gives nOne 7 and nTen 3.
        nOne = CShort(GB.DPen.Size Mod 10)
        nTen = CShort(GB.DPen.Size \ 10)
        Me.spnBold.Value = GB.DPen.Size
        PaintSample()
    End Sub

    Private Sub TenClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn20.Click, btn80.Click, btn70.Click, btn60.Click, btn50.Click, btn40.Click, btn30.Click, btn10.Click, btn00.Click, btn90.Click
        ' Each button's Tag holds its digit.
        nTen = CShort(sender.tag)
        ' A width of zero is turned into 1, e.g. pressing 00 while ones is 0 yields 1.
        If nTen = 0 And nOne = 0 Then nOne = 1
        Me.spnBold.Value = nTen * 10 + nOne
        Me.spnBold.Focus()
    End Sub

    Private Sub OneClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn2.Click, btn8.Click, btn7.Click, btn6.Click, btn5.Click, btn4.Click, btn3.Click, btn1.Click, btn0.Click, btn9.Click
        nOne = CShort(sender.tag)
        If nTen = 0 And nOne = 0 Then nOne = 1
        Me.spnBold.Value = nTen * 10 + nOne
        Me.spnBold.Focus()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        GB.DPen.Size = CInt(Me.spnBold.Text)
        Me.Close()
    End Sub

    Private Sub PaintSample()
        ' 専用の保存領域を作成
        Dim g As Graphics = Graphics.FromImage(mBitmap)
        ' Half the width is the centre on both axes; width 80 and size 10 place the circle's box
        ' at 35,35.
        Dim center As Integer = Me.picSample.Size.Width \ 2
        Dim rect As RectangleF
        ' Values below 1 or non-numeric text leave the previous preview shown.
        If Me.spnBold.Value < 1 Then Exit Sub
        If Not IsNumeric(Me.spnBold.Text) Then Exit Sub
        Dim size As Integer = CInt(Me.spnBold.Text)
        rect.X = 0
        rect.Y = 0
        rect.Width = Me.picSample.Width
        rect.Height = Me.picSample.Height
        Dim backBrush As New SolidBrush(Color.White)
        g.FillRectangle(backBrush, rect)
        Dim br As New SolidBrush(Color.Black)
        Dim sRect As RectangleF
        sRect.X = center - (size \ 2)
        sRect.Y = center - (size \ 2)
        sRect.Width = size
        sRect.Height = size
        g.FillEllipse(br, sRect)
        g.Dispose()
        backBrush.Dispose()
        br.Dispose()

        ' PictureBoxに描画
        Me.picSample.Image = mBitmap
    End Sub

    Private Sub spnBold_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles spnBold.TextChanged
        Me.Timer1.Start()
    End Sub

    Private Sub spnBold_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnBold.Validated
        PaintSample()
    End Sub

    Private Sub spnBold_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnBold.GotFocus
        PaintSample()
    End Sub

    ''' <summary>
    ''' One tick repaints and stops the timer, so each start gives a single redraw.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        PaintSample()
        Me.Timer1.Stop()
    End Sub
End Class
