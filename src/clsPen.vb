''' <summary>
''' Pairs an integer size with a color; the constructor sets both, and each property reads or
''' replaces one field.
''' </summary>
Public Class clsPen
    Private penSize As Integer
    Private penColor As System.Drawing.Color


    Public Property Size() As Integer
        Get
            Return penSize
        End Get
        Set(ByVal Value As Integer)
            penSize = Value
        End Set
    End Property

    Public Property Color() As System.Drawing.Color
        Get
            Return penColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            penColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing is validated here or in the setters, so any integer size is kept unchanged.
    ''' </summary>
    Public Sub New(ByVal vSize As Integer, ByVal vColor As System.Drawing.Color)
        penSize = vSize
        penColor = vColor
    End Sub

End Class
