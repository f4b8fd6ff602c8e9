''' <summary>
''' Holds a set of settings (flags, a seed and a filter string) as read/write properties, each
''' passing straight to one backing field, except that setting QuiteValidation also writes a second
''' field. No range checks or defaults are applied here, so each getter returns the last value
''' assigned.
''' </summary>
Public Class Options
    Public Property ConcatenateBefore() As Boolean
        Get
            Return vConcatBefore
        End Get
        Set(ByVal Value As Boolean)
            vConcatBefore = Value
        End Set
    End Property
    Public Property NoSimilarCharacters() As Boolean
        Get
            Return vNoSimChars
        End Get
        Set(ByVal Value As Boolean)
            vNoSimChars = Value
        End Set
    End Property
    ''' <summary>
    ''' Any Integer is accepted, including zero or negatives.
    ''' </summary>
    Public Property RandomSeed() As Integer
        Get
            Return vRandomSeed
        End Get
        Set(ByVal Value As Integer)
            vRandomSeed = Value
        End Set
    End Property
    Public Property UseCPFilter() As Boolean
        Get
            Return vCPFilter
        End Get
        Set(ByVal Value As Boolean)
            vCPFilter = Value
        End Set
    End Property
    ''' <summary>
    ''' The filter text is stored whether or not UseCPFilter is set, since the two properties are
    ''' independent.
    ''' </summary>
    Public Property CPFilter() As String
        Get
            Return vCPFilterText
        End Get
        Set(ByVal Value As String)
            vCPFilterText = Value
        End Set
    End Property
    Public Property UniqueUsernames() As Boolean
        Get
            Return vUniqueUsernames
        End Get
        Set(ByVal Value As Boolean)
            vUniqueUsernames = Value
        End Set
    End Property

    Public Property QuiteValidation() As Boolean
        Get
            Return vQuiteValidation
        End Get
        Set(ByVal Value As Boolean)
            vQuiteValidation = Value
            ' The getter reads only vQuiteValidation, so vUserQuiteValidation keeps the last value
            ' assigned through this property even if vQuiteValidation is later changed directly.
            vUserQuiteValidation = Value
        End Set
    End Property

    Public Property UniquePasswords() As Boolean
        Get
            ' This property is backed by vDuplicatesCheck, so searching for that field name leads
            ' here.
            Return vDuplicatesCheck
        End Get
        Set(ByVal Value As Boolean)
            vDuplicatesCheck = Value
        End Set
    End Property
    Public Property SimilarPasswords() As Boolean
        Get
            Return vSimilarPasswords
        End Get
        Set(ByVal Value As Boolean)
            vSimilarPasswords = Value
        End Set
    End Property
End Class
