''' <summary>
''' Takes a text that frmMain places at the point where it opened this dialog (PastMouse).
''' </summary>
Public Class frmString
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Fills the free top slot of Strs and then grows it, as Memorize does with pEvents. The box
    ''' X2, Y2 is the text's size in DStr's font, which isTextOver hit-tests.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Len(Me.txtString.Text) > 0 Then
            Dim i As Integer = UBound(Strs)
            Dim g As Graphics = Me.CreateGraphics()
            Dim StrFont As New Font(DStr.FontName, DStr.FontSize)
            Dim size As SizeF = g.MeasureString(Me.txtString.Text, StrFont)
            StrFont.Dispose()
            g.Dispose()
            ReDim Preserve Strs(i + 1)
            With Strs(i)
                .X = PastMouse.X
                .Y = PastMouse.Y
                .X2 = .X + CInt(size.Width)
                .Y2 = .Y + CInt(size.Height)
                .Text = Me.txtString.Text
                .FontName = DStr.FontName
                .FontSize = DStr.FontSize
                .FontColor = DStr.FontColor
            End With
        End If
        Me.Close()
    End Sub
End Class
