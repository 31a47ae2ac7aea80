''' <summary>
''' Sets the self-timer: the seconds that the next start waits before it captures the screen.
''' </summary>
Public Class frmSelfTimer
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub frmSelfTimer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.spnTimer.Value = shtSelfTimer
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        shtSelfTimer = CShort(Me.spnTimer.Value)
        Me.Close()
    End Sub
End Class
