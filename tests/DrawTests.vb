''' <summary>
''' Strokes, their undo and clearing, and the pen, font and guide settings.
''' </summary>
Public Class DrawTests
    <Fact>
    Public Sub StrokeIsRoundJointedAndReplayedAfterRepaint()
        Using f As frmMain = NewMain()
            Drag(f, 100, 100, 200, 100)
            f.picScreen.Refresh()
            Pump()
            Assert.Equal(Color.Red.ToArgb(), ScreenPixel(150, 100))
            Assert.Equal(Color.Red.ToArgb(), ScreenPixel(92, 100))
        End Using
    End Sub

    <Fact>
    Public Sub UndoRemovesOnlyTheLastStroke()
        Using f As frmMain = NewMain()
            f.MenuItem2.PerformClick()
            Drag(f, 100, 100, 200, 100)
            Drag(f, 100, 200, 200, 200)
            f.MenuItem2.PerformClick()
            Pump()
            Assert.Equal(Color.Red.ToArgb(), ScreenPixel(150, 100))
            Assert.Equal(bmpDesktop.GetPixel(150, 200).ToArgb(), ScreenPixel(150, 200))
        End Using
    End Sub

    <Fact>
    Public Sub FunctionKeysAndColourDialogSetThePenColour()
        Using f As frmMain = NewMain()
            Key(f, "KeyDown", Keys.F6)
            Assert.Equal(Color.Blue, DPen.Color)
            Key(f, "KeyDown", Keys.F12)
            Assert.Equal(Color.Gold, DPen.Color)
            f.ColorDialog1.Color = Color.Green
            Answer(Of Form)(Sub(d) ClickOK(d))
            f.MenuItem1.PerformClick()
            Assert.Equal(Color.Green.ToArgb(), DPen.Color.ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub ShiftFunctionKeysKeepThePenWidthWithinTheDialogsRange()
        Using f As frmMain = NewMain()
            Key(f, "KeyDown", Keys.ShiftKey)
            Key(f, "KeyDown", Keys.F3)
            Assert.Equal(30, DPen.Size)
            Key(f, "KeyDown", Keys.F10)
            Assert.Equal(99, DPen.Size)
            Key(f, "KeyDown", Keys.F12)
            Assert.Equal(99, DPen.Size)
            Key(f, "KeyDown", Keys.F11)
            Assert.Equal(94, DPen.Size)
            Key(f, "KeyDown", Keys.F10)
            Key(f, "KeyUp", Keys.ShiftKey)
            Dim shown As Decimal
            Answer(Of frmBold)(Sub(d)
                                   shown = d.spnBold.Value
                                   d.Close()
                               End Sub)
            f.MenuItem3.PerformClick()
            Assert.Equal(99D, shown)
        End Using
    End Sub

    <Fact>
    Public Sub PenWidthDialogTakesTensAndOnes()
        Using f As frmMain = NewMain()
            Dim zeros As Decimal
            Answer(Of frmBold)(Sub(d)
                                   d.btn00.PerformClick()
                                   d.btn0.PerformClick()
                                   zeros = d.spnBold.Value
                                   d.btn30.PerformClick()
                                   d.btn7.PerformClick()
                                   ClickOK(d)
                               End Sub)
            f.MenuItem3.PerformClick()
            Assert.Equal(1D, zeros)
            Assert.Equal(37, DPen.Size)
        End Using
    End Sub

    <Fact>
    Public Sub FontDialogSetsTheFontForNewTexts()
        Using f As frmMain = NewMain()
            f.FontDialog1.Font = New Font(FontFamily.GenericSerif, 14)
            f.FontDialog1.Color = Color.Green
            Answer(Of Form)(Sub(d) ClickOK(d))
            f.MenuItem4.PerformClick()
            Assert.Equal(FontFamily.GenericSerif.Name, DStr.FontName)
            Assert.Equal(CInt(f.FontDialog1.Font.Size), DStr.FontSize)
            Assert.Equal(Color.Green.ToArgb(), DStr.FontColor.ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub ColourDialogSetsTheGuideColour()
        Using f As frmMain = NewMain()
            f.ColorDialog1.Color = Color.Blue
            Answer(Of Form)(Sub(d) ClickOK(d))
            f.MenuItem7.PerformClick()
            Assert.Equal(Color.Blue.ToArgb(), DGrid.Color.ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub ClearRestoresWhenNothingWasDrawnSince()
        Using f As frmMain = NewMain()
            Drag(f, 100, 100, 200, 100)
            CallHidden(f.ContextMenu1, "OnPopup", EventArgs.Empty)
            Assert.Equal("初期状態に戻す", f.MenuItem8.Text)
            f.MenuItem8.PerformClick()
            Pump()
            Assert.Equal(bmpDesktop.GetPixel(150, 100).ToArgb(), ScreenPixel(150, 100))
            CallHidden(f.ContextMenu1, "OnPopup", EventArgs.Empty)
            Assert.Equal("「初期状態に戻す」をキャンセル", f.MenuItem8.Text)
            f.MenuItem8.PerformClick()
            Pump()
            Assert.Equal(Color.Red.ToArgb(), ScreenPixel(150, 100))
        End Using
    End Sub

    <Fact>
    Public Sub WindowIsClickedForwardUntilTheFirstPress()
        Using f As frmMain = NewMain()
            Dim clicks As Integer
            AddHandler f.MouseDown, Sub() clicks += 1
            Pump(2300)
            Assert.True(clicks > 0)
            Mouse(f, "MouseDown", 10, 10)
            Assert.False(f.Timer2.Enabled)
        End Using
    End Sub
End Class
