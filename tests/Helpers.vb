Imports System.Reflection

''' <summary>
''' Works the program's forms from a test as a user would: raises the events that input raises,
''' reads what the forms keep private, and answers the modal dialogs that the program opens.
''' </summary>
Module Helpers
    ''' <summary>
    ''' Starts frmMain with the settings that Sub Main gives on a first run.
    ''' </summary>
    Public Function NewMain() As frmMain
        DPen = New clsPen(20, Color.Red)
        DStr = New clsString("DejaVu Sans", 20, Color.Blue)
        DGrid = New clsGrid(1, Color.Lime)
        shtSelfTimer = 0
        Dim f As New frmMain
        f.Show()
        Pump()
        Return f
    End Function

    ''' <summary>
    ''' Runs the message loop for a while, so that paints and timer ticks happen.
    ''' </summary>
    Public Sub Pump(Optional ByVal ms As Integer = 300)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While sw.ElapsedMilliseconds < ms
    End Sub

    Public Function CallHidden(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    Public Function Hidden(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    Public Sub Mouse(ByVal f As frmMain, ByVal name As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal button As MouseButtons = MouseButtons.Left)
        CallHidden(f.picScreen, "On" & name, New MouseEventArgs(button, 1, x, y, 0))
    End Sub

    Public Sub Drag(ByVal f As frmMain, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        Mouse(f, "MouseMove", x1, y1, MouseButtons.None)
        Mouse(f, "MouseDown", x1, y1)
        Mouse(f, "MouseMove", x2, y2)
        Mouse(f, "MouseUp", x2, y2)
    End Sub

    ''' <summary>
    ''' A double-click as the control sees it: two presses, the double-click between.
    ''' </summary>
    Public Sub DoubleClick(ByVal f As frmMain, ByVal x As Integer, ByVal y As Integer)
        Mouse(f, "MouseMove", x, y, MouseButtons.None)
        Mouse(f, "MouseDown", x, y)
        Mouse(f, "MouseUp", x, y)
        Mouse(f, "MouseDown", x, y)
        CallHidden(f.picScreen, "OnDoubleClick", EventArgs.Empty)
        Mouse(f, "MouseUp", x, y)
    End Sub

    Public Sub Key(ByVal f As Form, ByVal name As String, ByVal code As Keys)
        CallHidden(f, "On" & name, New KeyEventArgs(code))
    End Sub

    ''' <summary>
    ''' Runs answer on the next form of type T to open, from a timer of the loop that shows it.
    ''' </summary>
    Public Sub Answer(Of T As Form)(ByVal answer As Action(Of T))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                   If Not TypeOf f Is T Then Exit Sub
                                   timer.Stop()
                                   answer(CType(f, T))
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Clicks the button captioned OK, in the program's dialogs and the common ones alike.
    ''' </summary>
    Public Function ClickOK(ByVal parent As Control) As Boolean
        For Each c As Control In parent.Controls
            If TypeOf c Is Button And c.Text = "OK" Then
                CType(c, Button).PerformClick()
                Return True
            End If
            If ClickOK(c) Then Return True
        Next
        Return False
    End Function

    Public Function ScreenPixel(ByVal x As Integer, ByVal y As Integer) As Integer
        Dim b As New Bitmap(1, 1)
        Using g As Graphics = Graphics.FromImage(b)
            g.CopyFromScreen(x, y, 0, 0, New Size(1, 1))
        End Using
        Return b.GetPixel(0, 0).ToArgb()
    End Function
End Module
