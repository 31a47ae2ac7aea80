''' <summary>
''' Texts: added by double-click, moved, undone; and the magnifier.
''' </summary>
Public Class TextTests
    Private Sub AddText(ByVal f As frmMain, ByVal x As Integer, ByVal y As Integer, ByVal text As String)
        Answer(Of frmString)(Sub(d)
                                 d.txtString.Text = text
                                 ClickOK(d)
                             End Sub)
        DoubleClick(f, x, y)
    End Sub

    <Fact>
    Public Sub DoubleClickAddsATextInTheChosenFont()
        Using f As frmMain = NewMain()
            AddText(f, 300, 200, "テスト")
            AddText(f, 300, 300, "")
            AddText(f, 305, 205, "")
            Assert.Equal(2, UBound(Strs))
            Assert.Equal(1, UBound(CType(Hidden(f, "pIndex"), Integer())))
            Dim t As PRESTRINGS = Strs(1)
            Assert.Equal("テスト", t.Text)
            Assert.Equal(New Point(300, 200), New Point(t.X, t.Y))
            Assert.Equal(DStr.FontName, t.FontName)
            Assert.Equal(DStr.FontSize, t.FontSize)
            Assert.Equal(DStr.FontColor, t.FontColor)
            Assert.Equal(1, CallHidden(f, "isTextOver", t.X2 - 1, t.Y2 - 1))
            Assert.Equal(0, CallHidden(f, "isTextOver", t.X2 + 1, t.Y))
        End Using
    End Sub

    <Fact>
    Public Sub TextIsDraggedOrMovedWithShiftDoubleClick()
        Using f As frmMain = NewMain()
            AddText(f, 300, 200, "abc")
            Dim t As PRESTRINGS = Strs(1)
            Mouse(f, "MouseMove", 305, 205, MouseButtons.None)
            Assert.Equal(Cursors.SizeAll, f.picScreen.Cursor)
            Mouse(f, "MouseDown", 305, 205)
            Mouse(f, "MouseMove", 405, 255)
            Mouse(f, "MouseUp", 405, 255)
            Assert.Equal(New Rectangle(400, 250, t.X2 + 100, t.Y2 + 50), New Rectangle(Strs(1).X, Strs(1).Y, Strs(1).X2, Strs(1).Y2))
            Key(f, "KeyDown", Keys.ShiftKey)
            Mouse(f, "MouseMove", 50, 60, MouseButtons.None)
            CallHidden(f.picScreen, "OnDoubleClick", EventArgs.Empty)
            Key(f, "KeyUp", Keys.ShiftKey)
            Assert.Equal(New Rectangle(50, 60, t.X2 - 250, t.Y2 - 140), New Rectangle(Strs(1).X, Strs(1).Y, Strs(1).X2, Strs(1).Y2))
        End Using
    End Sub

    <Fact>
    Public Sub UndoTextRemovesTheNewest()
        Using f As frmMain = NewMain()
            AddText(f, 300, 200, "a")
            AddText(f, 300, 300, "b")
            f.MenuItem5.PerformClick()
            Assert.Equal(2, UBound(Strs))
            Assert.Equal("a", Strs(1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub ShiftDragOpensTheMagnifierBesideTheSelection()
        Using f As frmMain = NewMain()
            Using g As Graphics = Graphics.FromImage(bmpDesktop)
                g.FillRectangle(Brushes.Magenta, 200, 100, 300, 50)
            End Using
            Dim bounds As Rectangle, shown As Integer, during As Boolean
            Answer(Of frmSpread)(Sub(s)
                                     Pump()
                                     bounds = s.Bounds
                                     shown = ScreenPixel(s.Left + s.Width \ 2, s.Top + s.Height \ 2)
                                     during = SpreadMode
                                     CallHidden(s, "OnClick", EventArgs.Empty)
                                 End Sub)
            Key(f, "KeyDown", Keys.ShiftKey)
            Drag(f, 300, 100, 300, 200)
            Drag(f, 500, 150, 200, 100)
            Key(f, "KeyUp", Keys.ShiftKey)
            ' On the README's 1024x768 screen the scale is min(1024 \ 300, 768 \ 50) / 2 = 1.5.
            Assert.Equal(New Rectangle(500, 150, 450, 75), bounds)
            Assert.Equal(Color.Magenta.ToArgb(), shown)
            Assert.True(during)
            Assert.False(SpreadMode)
        End Using
    End Sub
End Class
