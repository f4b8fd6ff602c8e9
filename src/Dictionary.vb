''' <summary>
''' A dictionary file. The grid expands it to show its Path, which PathEditor picks.
''' </summary>
<TypeConverter(GetType(ExpandableObjectConverter))> _
Public Class Dictionary
    Dim _Path As String

    <Editor(GetType(PathEditor), GetType(UITypeEditor))> _
    Public Property Path() As String
        Get
            Return _Path
        End Get
        Set(ByVal Value As String)
            _Path = Value
        End Set
    End Property
End Class

''' <summary>
''' A user-defined dictionary; its Name labels its entry in the grid.
''' </summary>
Public Class CustomDictionary
    Inherits Dictionary
    Dim _Name As String

    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property
End Class

''' <summary>
''' A data-bound dictionary; its Name labels its entry in the grid.
''' </summary>
<TypeConverter(GetType(ExpandableObjectConverter))> _
Public Class DBDictionary
    Dim _Name As String

    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property
End Class
