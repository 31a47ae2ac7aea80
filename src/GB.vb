''' <summary>
''' Settings and drawing state shared by the forms, and the program's start.
''' </summary>
Module GB
    Public DPen As clsPen
    Public DStr As clsString
    Public DGrid As clsGrid
    Public Strs() As PRESTRINGS
    Public StrsBack() As PRESTRINGS
    Public bmpDesktop As Bitmap
    Public PastMouse As frmMain.POINT
    Public SelectedRange As MYRECT
    Public SpreadMode As Boolean = False
    Public shtSelfTimer As Short

    ''' <summary>
    ''' One text placed on the screen; (X,Y)-(X2,Y2) is the box it is drawn in.
    ''' </summary>
    Public Structure PRESTRINGS
        Public X As Integer
        Public Y As Integer
        Public X2 As Integer
        Public Y2 As Integer
        Public Text As String
        Public FontName As String
        Public FontSize As Integer
        Public FontColor As System.Drawing.Color
    End Structure

    Public Structure MYRECT
        Public X1 As Integer
        Public Y1 As Integer
        Public X2 As Integer
        Public Y2 As Integer
    End Structure

    ''' <summary>
    ''' Reads back what frmMain.SetRegistryData saved, waits the self-timer and then starts the
    ''' main form, which captures the screen as it loads.
    ''' </summary>
    Public Sub Main()
        Dim rkey As Microsoft.Win32.RegistryKey
        rkey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("software\DirectPenSettings")
        DPen = New clsPen(CInt(rkey.GetValue("PenSize", 20)), GetRegistryColor(rkey, "PenColor"))
        DStr = New clsString(CStr(rkey.GetValue("FontName", "ＭＳ Ｐゴシック")), CInt(rkey.GetValue("FontSize", 48)), GetRegistryColor(rkey, "FontColor"))
        DGrid = New clsGrid(1, GetRegistryColor(rkey, "GridColor"))
        shtSelfTimer = CShort(rkey.GetValue("SelfTimer", 0))
        rkey.Close()

        System.Threading.Thread.Sleep(shtSelfTimer * 1000)
        Dim f As New frmMain
        ' A modal dialog disables the main form while it is open. Windows gives the keyboard back
        ' to the main form when the dialog closes; under Mono on X it can stay with the closed
        ' dialog, so it is taken back once the main form is enabled again.
        AddHandler f.EnabledChanged, Sub() If f.Enabled Then f.BeginInvoke(New MethodInvoker(Sub() f.Focus()))
        Application.Run(f)
    End Sub

    ''' <summary>
    ''' Colours are saved as the values Name + A, R, G and B; red, as FontDialog1 starts, where
    ''' they are missing.
    ''' </summary>
    Private Function GetRegistryColor(ByVal rkey As Microsoft.Win32.RegistryKey, ByVal Name As String) As System.Drawing.Color
        Return Color.FromArgb(CInt(rkey.GetValue(Name & "A", 255)), CInt(rkey.GetValue(Name & "R", 255)), CInt(rkey.GetValue(Name & "G", 0)), CInt(rkey.GetValue(Name & "B", 0)))
    End Function

    ''' <summary>
    ''' Orders two corners so that X1 &lt;= X2 and Y1 &lt;= Y2.
    ''' </summary>
    Public Function GetLeftTopRightBottom(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer) As MYRECT
        Dim r As MYRECT
        r.X1 = Math.Min(x1, x2)
        r.Y1 = Math.Min(y1, y2)
        r.X2 = Math.Max(x1, x2)
        r.Y2 = Math.Max(y1, y2)
        Return r
    End Function
End Module
