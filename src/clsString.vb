''' <summary>
''' Bundles a font name, an integer size and a color; the constructor fills all three, and each
''' property reads or overwrites one backing field without checks.
''' </summary>
Public Class clsString
    Private mName As String
    Private mSize As Integer
    Private mColor As System.Drawing.Color

    Public Property FontSize() As Integer
        Get
            Return mSize
        End Get
        Set(ByVal Value As Integer)
            mSize = Value
        End Set
    End Property

    Public Property FontColor() As System.Drawing.Color
        Get
            Return mColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            mColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the stored name as it is, including Nothing if that was passed in.
    ''' </summary>
    Public Property FontName() As String
        Get
            Return mName
        End Get
        Set(ByVal Value As String)
            mName = Value
        End Set
    End Property

    ''' <summary>
    ''' Arguments come in the order name, size, color.
    ''' </summary>
    Public Sub New(ByVal vName As String, ByVal vSize As Integer, ByVal vColor As System.Drawing.Color)
        mName = vName
        mSize = vSize
        mColor = vColor
    End Sub
End Class
