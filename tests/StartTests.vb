Imports Microsoft.Win32

''' <summary>
''' The start through Sub Main: settings read back, the self-timer's wait, the capture.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartCapturesTheScreenAndCoversIt()
        Registry.CurrentUser.DeleteSubKeyTree("software\DirectPenSettings", False)
        Dim known As New Form With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.Manual, .BackColor = Color.Magenta, .TopMost = True}
        known.Bounds = New Rectangle(40, 40, 50, 50)
        known.Show()
        Pump()
        Dim bounds As Rectangle, captured As Integer
        Answer(Of frmMain)(Sub(f)
                               bounds = f.DesktopBounds
                               captured = bmpDesktop.GetPixel(60, 60).ToArgb()
                               f.Close()
                           End Sub)
        GB.Main()
        known.Dispose()
        Assert.Equal(Color.Magenta.ToArgb(), captured)
        Assert.Equal(Screen.PrimaryScreen.Bounds, bounds)
        Assert.Equal(20, DPen.Size)
    End Sub

    <Fact>
    Public Sub ExitSavesSettingsThatTheNextStartReadsBack()
        Dim f As frmMain = NewMain()
        DPen.Size = 7
        DPen.Color = Color.Blue
        DStr.FontName = "DejaVu Serif"
        DStr.FontSize = 30
        DStr.FontColor = Color.Green
        DGrid.Color = Color.Yellow
        f.MenuItemEnd.PerformClick()
        Answer(Of frmMain)(Sub(m) m.Close())
        GB.Main()
        Assert.Equal(7, DPen.Size)
        Assert.Equal(Color.Blue.ToArgb(), DPen.Color.ToArgb())
        Assert.Equal("DejaVu Serif", DStr.FontName)
        Assert.Equal(30, DStr.FontSize)
        Assert.Equal(Color.Green.ToArgb(), DStr.FontColor.ToArgb())
        Assert.Equal(Color.Yellow.ToArgb(), DGrid.Color.ToArgb())
    End Sub

    <Fact>
    Public Sub SelfTimerSetByKeyOrDialogDelaysTheNextCapture()
        Dim f As frmMain = NewMain()
        Key(f, "KeyDown", Keys.D5)
        Key(f, "KeyDown", Keys.NumPad4)
        Dim shown As Decimal
        Answer(Of frmSelfTimer)(Sub(d)
                                    shown = d.spnTimer.Value
                                    d.spnTimer.Value = 1
                                    ClickOK(d)
                                End Sub)
        f.MenuItem6.PerformClick()
        Assert.Equal(5D, shown)
        Assert.Equal(1S, shtSelfTimer)
        f.MenuItemEnd.PerformClick()

        Dim sw As Stopwatch = Stopwatch.StartNew()
        Dim waited As Long
        Answer(Of frmMain)(Sub(m)
                               waited = sw.ElapsedMilliseconds
                               m.Close()
                           End Sub)
        GB.Main()
        Assert.True(waited >= 1000, "waited " & waited & " ms")
    End Sub
End Class
