''' <summary>
''' The shortest and longest password length, edited as "min, max" text.
''' </summary>
<TypeConverter(GetType(PasswordLengthConverter))> _
Public Class PasswordLength
    Dim _Min As Integer
    Dim _Max As Integer

    Public Property Min() As Integer
        Get
            Return _Min
        End Get
        Set(ByVal Value As Integer)
            _Min = Value
        End Set
    End Property

    Public Property Max() As Integer
        Get
            Return _Max
        End Get
        Set(ByVal Value As Integer)
            _Max = Value
        End Set
    End Property
End Class
