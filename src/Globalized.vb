''' <summary>
''' The name and description that the grid shows for a property.
''' </summary>
Public Class GlobalizedPropertyAttribute
    Inherits Attribute
    ''' <summary>
    ''' Fixed by the constructor and shown in place of the property's own display name.
    ''' </summary>
    Dim _Name As String
    ''' <summary>
    ''' Set only through the named argument. When the attribute is present without it, Description
    ''' returns Nothing rather than the wrapped descriptor's text.
    ''' </summary>
    Dim _Description As String

    Public Sub New(ByVal name As String)
        _Name = name
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return _Name
        End Get
    End Property

    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal Value As String)
            _Description = Value
        End Set
    End Property
End Class

''' <summary>
''' The category that the grid shows for a property.
''' </summary>
Public Class GlobalizedCategoryAttribute
    Inherits Attribute
    Dim _Name As String

    Public Sub New(ByVal name As String)
        _Name = name
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return _Name
        End Get
    End Property
End Class

''' <summary>
''' Wraps a reflected property so that the grid shows the names of its Globalized attributes; where
''' an attribute is absent the wrapped descriptor's own text stays. All else comes from the wrapped
''' descriptor.
''' </summary>
Public Class GlobalizedPropertyDescriptor
    Inherits PropertyDescriptor

    ''' <summary>
    ''' The reflected property being wrapped. Every member except the three text properties forwards
    ''' to it.
    ''' </summary>
    Private basePropertyDescriptor As PropertyDescriptor

    Public Sub New(ByVal basePropertyDescriptor As PropertyDescriptor)
        ' The base constructor copies the wrapped descriptor's name and attributes, so the
        ' Attributes lookups below see the attributes declared on the reflected property.
        MyBase.New(basePropertyDescriptor)
        Me.basePropertyDescriptor = basePropertyDescriptor
    End Sub

    Public Overrides ReadOnly Property DisplayName() As String
        Get
            ' Indexing Attributes by type yields Nothing when the attribute is absent, because
            ' neither Globalized attribute has a parameterless constructor or Default field.
            Dim attr As GlobalizedPropertyAttribute = Attributes(GetType(GlobalizedPropertyAttribute))
            If attr Is Nothing Then Return basePropertyDescriptor.DisplayName
            Return attr.Name
        End Get
    End Property

    Public Overrides ReadOnly Property Description() As String
        Get
            Dim attr As GlobalizedPropertyAttribute = Attributes(GetType(GlobalizedPropertyAttribute))
            If attr Is Nothing Then Return basePropertyDescriptor.Description
            Return attr.Description
        End Get
    End Property

    Public Overrides ReadOnly Property Category() As String
        Get
            Dim attr As GlobalizedCategoryAttribute = Attributes(GetType(GlobalizedCategoryAttribute))
            If attr Is Nothing Then Return basePropertyDescriptor.Category
            Return attr.Name
        End Get
    End Property

    Public Overrides ReadOnly Property ComponentType() As System.Type
        Get
            Return basePropertyDescriptor.ComponentType
        End Get
    End Property

    ''' <summary>
    ''' Forwarded, so a read-only wrapped property stays read-only in the grid.
    ''' </summary>
    Public Overrides ReadOnly Property IsReadOnly() As Boolean
        Get
            Return basePropertyDescriptor.IsReadOnly
        End Get
    End Property

    Public Overrides ReadOnly Property PropertyType() As System.Type
        Get
            Return basePropertyDescriptor.PropertyType
        End Get
    End Property

    ''' <summary>
    ''' Forwarding the converter and the editor keeps the TypeConverter and Editor attributes of the
    ''' wrapped property in effect, for example an expandable converter or a path editor.
    ''' </summary>
    Public Overrides ReadOnly Property Converter() As TypeConverter
        Get
            Return basePropertyDescriptor.Converter
        End Get
    End Property

    Public Overrides Function GetEditor(ByVal editorBaseType As System.Type) As Object
        Return basePropertyDescriptor.GetEditor(editorBaseType)
    End Function

    ''' <summary>
    ''' Reads and writes pass straight to the component's real property, so the wrapper holds no
    ''' value of its own.
    ''' </summary>
    Public Overrides Function GetValue(ByVal o As Object) As Object
        Return basePropertyDescriptor.GetValue(o)
    End Function

    Public Overrides Sub SetValue(ByVal o As Object, ByVal value As Object)
        basePropertyDescriptor.SetValue(o, value)
    End Sub

    Public Overrides Sub ResetValue(ByVal o As Object)
        basePropertyDescriptor.ResetValue(o)
    End Sub

    Public Overrides Function CanResetValue(ByVal o As Object) As Boolean
        Return basePropertyDescriptor.CanResetValue(o)
    End Function

    Public Overrides Function ShouldSerializeValue(ByVal o As Object) As Boolean
        Return basePropertyDescriptor.ShouldSerializeValue(o)
    End Function
End Class

''' <summary>
''' The read-only count entry of the grid: how many user-defined dictionaries the owner holds.
''' </summary>
Class NumDictionariesPropertyDescriptor
    Inherits PropertyDescriptor

    ''' <summary>
    ''' Captured at construction. GetValue ignores its argument and reads this owner, so each call
    ''' returns the owner's current count.
    ''' </summary>
    Private owner As Dictionaries

    Public Sub New(ByVal owner As Dictionaries)
        ' The name is also the shown label, since DisplayName is not overridden. Tests look the
        ' entry up as "Dictionaries".
        MyBase.New("Dictionaries", New Attribute() {})
        Me.owner = owner
    End Sub

    Public Overrides ReadOnly Property ComponentType() As System.Type
        Get
            Return GetType(Dictionaries)
        End Get
    End Property

    Public Overrides ReadOnly Property IsReadOnly() As Boolean
        Get
            ' Read-only in the grid, which is why SetValue and ResetValue below do nothing and
            ' CanResetValue is False.
            Return True
        End Get
    End Property

    Public Overrides ReadOnly Property PropertyType() As System.Type
        Get
            Return GetType(Integer)
        End Get
    End Property

    Public Overrides Function GetValue(ByVal o As Object) As Object
        Return owner.CustomDictionaries.Count
    End Function

    Public Overrides Sub SetValue(ByVal o As Object, ByVal value As Object)
    End Sub

    Public Overrides Sub ResetValue(ByVal o As Object)
    End Sub

    Public Overrides Function CanResetValue(ByVal o As Object) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Returning False means the count is never treated as a changed, persistable value.
    ''' </summary>
    Public Overrides Function ShouldSerializeValue(ByVal o As Object) As Boolean
        Return False
    End Function

    Public Overrides ReadOnly Property Description() As String
        Get
            Return "Number of user-defined dictionaries."
        End Get
    End Property

    Public Overrides ReadOnly Property Category() As String
        Get
            Return "Custom Dictionaries"
        End Get
    End Property
End Class

''' <summary>
''' The read-only count entry of the grid: how many data-bound dictionaries the owner holds.
''' </summary>
Class NumDBDictionariesPropertyDescriptor
    Inherits PropertyDescriptor

    Private owner As DBDictionaries

    Public Sub New(ByVal owner As DBDictionaries)
        ' Uses the same name as the user-dictionary count entry; that causes no clash because each
        ' is built for a different owner type.
        MyBase.New("Dictionaries", New Attribute() {})
        Me.owner = owner
    End Sub

    Public Overrides ReadOnly Property ComponentType() As System.Type
        Get
            Return GetType(DBDictionaries)
        End Get
    End Property

    Public Overrides ReadOnly Property IsReadOnly() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overrides ReadOnly Property PropertyType() As System.Type
        Get
            Return GetType(Integer)
        End Get
    End Property

    Public Overrides Function GetValue(ByVal o As Object) As Object
        ' The count of data-bound dictionaries, read at each call like the user-dictionary
        ' counterpart.
        Return owner.DBDictionaries.Count
    End Function

    Public Overrides Sub SetValue(ByVal o As Object, ByVal value As Object)
    End Sub

    Public Overrides Sub ResetValue(ByVal o As Object)
    End Sub

    Public Overrides Function CanResetValue(ByVal o As Object) As Boolean
        Return False
    End Function

    Public Overrides Function ShouldSerializeValue(ByVal o As Object) As Boolean
        Return False
    End Function

    Public Overrides ReadOnly Property Description() As String
        Get
            Return "Number of data-bound dictionaries."
        End Get
    End Property

    Public Overrides ReadOnly Property Category() As String
        Get
            Return "Data-Bound Dictionaries"
        End Get
    End Property
End Class
