Imports System.ComponentModel
Imports System.Drawing.Design

''' <summary>
''' The settings object shown in the grid. Its typed properties appear as built-in and topical
''' entries, and the user-defined list appears through the base class.
''' </summary>
Public Class Dictionaries
    Inherits DictionariesPropertyDescriptor

#Region "Properties"
    Dim _DefaultDictionary As Dictionary
    Dim _GivenNamesDictionary As Dictionary
    Dim _FamilyNamesDictionary As Dictionary
    Dim _MovieCharactersDictionary As Dictionary
    Dim _Dictionaries As New CustomDictionariesCollection

#End Region

    <GlobalizedProperty("Default Dictionary (A)", _
                      Description:="Default dictionary.")> _
    <System.ComponentModel.CategoryAttribute("Built-in Dictionaries"), _
    GlobalizedCategory("Built-in Dictionaries")> _
    Public Property DefaultDictionary() As Dictionary
        Get
            Return _DefaultDictionary
        End Get
        Set(ByVal Value As Dictionary)
            _DefaultDictionary = Value

        End Set
    End Property

    <GlobalizedProperty("Given Names (B)", _
                      Description:="Given names dictionary.")> _
    <System.ComponentModel.CategoryAttribute("Topical Dictionaries"), _
    GlobalizedCategory("Topical Dictionaries")> _
    Public Property GivenNamesDictionary() As Dictionary
        Get
            Return _GivenNamesDictionary
        End Get
        Set(ByVal Value As Dictionary)
            _GivenNamesDictionary = Value

        End Set
    End Property

    <GlobalizedProperty("Family Names (C)", _
                      Description:="Family names dictionary.")> _
    <System.ComponentModel.CategoryAttribute("Topical Dictionaries"), _
    GlobalizedCategory("Topical Dictionaries")> _
    Public Property FamilyNamesDictionary() As Dictionary
        Get
            Return _FamilyNamesDictionary
        End Get
        Set(ByVal Value As Dictionary)
            _FamilyNamesDictionary = Value

        End Set
    End Property

    <GlobalizedProperty("Movie Characters (D)", _
                      Description:="Movie characters dictionary.")> _
    <System.ComponentModel.CategoryAttribute("Topical Dictionaries"), _
    GlobalizedCategory("Topical Dictionaries")> _
    Public Property MovieCharactersDictionary() As Dictionary
        Get
            Return _MovieCharactersDictionary
        End Get
        Set(ByVal Value As Dictionary)
            _MovieCharactersDictionary = Value

        End Set
    End Property

    ''' <summary>
    ''' Hidden from the grid. Its contents are shown instead as one entry per dictionary, built in
    ''' GetProperties.
    ''' </summary>
    <GlobalizedProperty("Dictionaries", _
                      Description:="Lists all user-defined dictionaries.")> _
                        <System.ComponentModel.Browsable(False)> _
    <GlobalizedCategory("Dictionaries")> _
    Public Property CustomDictionaries() As CustomDictionariesCollection
        Get
            Return _Dictionaries
        End Get
        Set(ByVal Value As CustomDictionariesCollection)
            _Dictionaries = Value

        End Set
    End Property


End Class

''' <summary>
''' Supplies the PropertyGrid with localized entries plus one entry per user-defined dictionary, in
''' place of the plain reflected properties.
''' </summary>
Public Class DictionariesPropertyDescriptor
    Implements System.ComponentModel.ICustomTypeDescriptor

    'The DictionariesPropertyDescriptor class is responsible for making available to the PropertyGrid,
    'the base information necessary to create the properties discussed above.
    'Therefore, the first step is to declare a collection of dictionary property descriptors,
    'which will correlate to a collection of dictionaries:
    Private _Dictionaries As CustomDictionariesCollection
    'Also, this declaration will require a variable to store the current number of dictionary properties.
    'This is needed to keep track of the proper number of dictionary properties as they come and go:
    Private _pcount As Integer
    'Engine 3.1.0
    'A collection of globalized PropertyDescriptors will then be created:
    Private globalizedProps As System.ComponentModel.PropertyDescriptorCollection

    ''' <summary>
    ''' Builds the list the PropertyGrid shows: the attributed properties wrapped for localized
    ''' names, then one count entry, then one entry per user-defined dictionary. It rebuilds the
    ''' tail on every call, so the grid follows added or removed dictionaries.
    ''' </summary>
    Public Function GetProperties() As System.ComponentModel.PropertyDescriptorCollection Implements System.ComponentModel.ICustomTypeDescriptor.GetProperties
        Dim reflectedProps As PropertyDescriptorCollection
        Dim pd As PropertyDescriptor
        Dim c, p As Integer
        ' The base list is built only on the first call and then cached. An attribute filter
        ' passed on a later call does not change the base entries.
        If globalizedProps Is Nothing Then
            ' Passing True bypasses this class's own ICustomTypeDescriptor. Without it the call
            ' would come back into GetProperties and recurse without end.
            reflectedProps = TypeDescriptor.GetProperties(Me, True)
            globalizedProps = New PropertyDescriptorCollection(Nothing)

            For Each pd In reflectedProps
                globalizedProps.Add(New GlobalizedPropertyDescriptor(pd))
            Next
            globalizedProps.Add(New NumDictionariesPropertyDescriptor(Me))
        Else
            p = globalizedProps.Count
            ' The per-dictionary entries are always the last ones in the cached list. This loop
            ' runs _pcount + 1 times, once for each entry appended on the previous call, so the
            ' base entries stay and the dictionary entries are not added twice.
            For c = 0 To _pcount
                globalizedProps.RemoveAt(p - c)
            Next
        End If
        ' The count comes from Main.vDictionaries, but each new descriptor reads its name from
        ' Me.CustomDictionaries. Me must hold at least as many entries as Main.vDictionaries, or
        ' the constructor's index lookup throws.
        For c = 0 To Main.vDictionaries.CustomDictionaries.Count - 1
            globalizedProps.Add(New CustomDictionaryPropertyDescriptor(Me, c))
        Next
        ' Stores the count minus one to match the loop above. With 3 dictionaries this is 2, and
        ' the next call removes 3 entries. With none it is -1, and the next call removes nothing.
        _pcount = Main.vDictionaries.CustomDictionaries.Count - 1
        Return globalizedProps

    End Function

    ''' <summary>
    ''' Same as the overload without a filter. The filter applies only to the first build of the
    ''' cached base list.
    ''' </summary>
    Public Function GetProperties(ByVal Attribute() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection Implements System.ComponentModel.ICustomTypeDescriptor.GetProperties
        Dim reflectedProps As PropertyDescriptorCollection
        Dim pd As PropertyDescriptor
        Dim c, p As Integer
        If globalizedProps Is Nothing Then
            reflectedProps = TypeDescriptor.GetProperties(Me, Attribute, True)
            globalizedProps = New PropertyDescriptorCollection(Nothing)

            For Each pd In reflectedProps
                globalizedProps.Add(New GlobalizedPropertyDescriptor(pd))
            Next
            globalizedProps.Add(New NumDictionariesPropertyDescriptor(Me))
        Else
            p = globalizedProps.Count
            For c = 0 To _pcount
                globalizedProps.RemoveAt(p - c)
            Next
        End If
        For c = 0 To Main.vDictionaries.CustomDictionaries.Count - 1
            globalizedProps.Add(New CustomDictionaryPropertyDescriptor(Me, c))
        Next
        _pcount = Main.vDictionaries.CustomDictionaries.Count - 1
        Return globalizedProps
    End Function


    Public Function GetEvents() As System.ComponentModel.EventDescriptorCollection Implements System.ComponentModel.ICustomTypeDescriptor.GetEvents

        ' Every call in this class passes True so that reflection skips this ICustomTypeDescriptor
        ' and does not recurse into it.
        Return System.ComponentModel.TypeDescriptor.GetEvents(Me, True)

    End Function

    Public Function GetEvents(ByVal Attribute() As System.Attribute) As System.ComponentModel.EventDescriptorCollection Implements System.ComponentModel.ICustomTypeDescriptor.GetEvents

        Return System.ComponentModel.TypeDescriptor.GetEvents(Me, Attribute, True)

    End Function

    Public Function GetClassName() As String Implements System.ComponentModel.ICustomTypeDescriptor.GetClassName

        Return System.ComponentModel.TypeDescriptor.GetClassName(Me, True)

    End Function

    Public Function GetAttributes() As System.ComponentModel.AttributeCollection Implements System.ComponentModel.ICustomTypeDescriptor.GetAttributes

        Return System.ComponentModel.TypeDescriptor.GetAttributes(Me, True)

    End Function

    Public Function GetComponentName() As String Implements System.ComponentModel.ICustomTypeDescriptor.GetComponentName

        Return System.ComponentModel.TypeDescriptor.GetComponentName(Me, True)

    End Function

    Public Function GetConverter() As System.ComponentModel.TypeConverter Implements System.ComponentModel.ICustomTypeDescriptor.GetConverter

        Return System.ComponentModel.TypeDescriptor.GetConverter(Me, True)

    End Function

    Public Function GetDefaultEvent() As System.ComponentModel.EventDescriptor Implements System.ComponentModel.ICustomTypeDescriptor.GetDefaultEvent

        Return System.ComponentModel.TypeDescriptor.GetDefaultEvent(Me, True)

    End Function

    Public Function GetDefaultProperty() As System.ComponentModel.PropertyDescriptor Implements System.ComponentModel.ICustomTypeDescriptor.GetDefaultProperty

        Return System.ComponentModel.TypeDescriptor.GetDefaultProperty(Me, True)

    End Function

    Public Function GetEditor(ByVal editorBaseType As System.Type) As Object Implements System.ComponentModel.ICustomTypeDescriptor.GetEditor

        Return System.ComponentModel.TypeDescriptor.GetEditor(Me, editorBaseType, True)

    End Function

    Public Function GetPropertyOwner(ByVal pd As System.ComponentModel.PropertyDescriptor) As Object Implements System.ComponentModel.ICustomTypeDescriptor.GetPropertyOwner

        ' The grid uses the returned object as the component for GetValue and SetValue, so every
        ' descriptor here receives this instance.
        Return Me

    End Function

End Class

''' <summary>
''' One PropertyGrid entry for a user-defined dictionary. It is addressed by its position in the
''' owner's collection, so removing or inserting an earlier dictionary shifts which dictionary each
''' descriptor points to.
''' </summary>
Class CustomDictionaryPropertyDescriptor
    Inherits System.ComponentModel.PropertyDescriptor

    Private owner As Dictionaries
    Private index As Integer
    Private editor As System.Drawing.Design.UITypeEditor

    Public Sub New(ByVal owner As Dictionaries, ByVal index As Integer)
        ' The display name is fixed here. If a dictionary is renamed, its entry keeps the old name
        ' until GetProperties runs again. The number shown is one-based, so index 0 shows as
        ' NumToStr(1).
        MyBase.New(owner.CustomDictionaries(index).Name & " (" & Functions.NumToStr(index + 1) & ")", New Attribute() {})
        Me.owner = owner
        Me.index = index

    End Sub

    Public Overrides ReadOnly Property ComponentType() As System.Type
        Get
            Return GetType(Dictionaries)
        End Get
    End Property

    Public Overrides ReadOnly Property IsReadOnly() As Boolean
        Get
            ' Checked on every query rather than stored, so the entries lock and unlock as soon as
            ' Main.vGenMode changes.
            Return (Main.vGenMode = Engine.GenMode.Password)
        End Get
    End Property

    Public Overrides ReadOnly Property PropertyType() As System.Type
        Get
            Return GetType(CustomDictionary)
        End Get
    End Property

    Public Overrides Function GetValue(ByVal o As Object) As Object
        ' Reads from the object the grid passes in, not from the owner held by this descriptor.
        ' The index must still be in range for that object's collection.
        Return (DirectCast(o, Dictionaries)).CustomDictionaries(index)
    End Function

    ' SetValue sets the property value. In this case 'value' is the new value typed into the
    ' PropertyGrid.
    Public Overrides Sub SetValue(ByVal o As Object, ByVal value As Object)
        Dim component As Dictionaries
        component = DirectCast(o, Dictionaries)

        If Not (component Is Nothing) Then
            Dim pdc As System.ComponentModel.PropertyDescriptor = System.ComponentModel.TypeDescriptor.GetProperties(component)("Dictionaries")

        End If

        ' Replaces the entry in place at the same index. The entry's position and the descriptor's
        ' name do not change.
        component.CustomDictionaries(index) = value
    End Sub

    Public Overrides Sub ResetValue(ByVal o As Object)
    End Sub

    Public Overrides Function CanResetValue(ByVal o As Object) As Boolean
        ' Returning False here and below hides the grid's reset command and shows the value as not
        ' modified.
        Return False
    End Function

    Public Overrides Function ShouldSerializeValue(ByVal o As Object) As Boolean
        Return False
    End Function

    Public Overrides ReadOnly Property Description() As String
        ' This is used to give a descriptive tip in the PropertyGrid.
        Get
            Return "Dictionary."
        End Get
    End Property

    Public Overrides ReadOnly Property Category() As String
        Get
            Return "Custom Dictionaries"
        End Get
    End Property

End Class

''' <summary>
''' Counterpart of CustomDictionaryPropertyDescriptor for data-bound dictionaries, addressed by
''' position in DBDictionaries.
''' </summary>
Class DBDictionaryPropertyDescriptor
    Inherits System.ComponentModel.PropertyDescriptor

    Private owner As DBDictionaries
    Private index As Integer
    Private editor As System.Drawing.Design.UITypeEditor

    Public Sub New(ByVal owner As DBDictionaries, ByVal index As Integer)
        ' The display name is fixed here and is one-based, so index 0 shows as NumToStrDB(1). A
        ' renamed dictionary keeps its old label until GetProperties runs again.
        MyBase.New(owner.DBDictionaries(index).Name & " (" & Functions.NumToStrDB(index + 1) & ")", New Attribute() {})

        Me.owner = owner
        Me.index = index

    End Sub

    Public Overrides ReadOnly Property ComponentType() As System.Type
        Get
            Return GetType(DBDictionaries)
        End Get
    End Property

    Public Overrides ReadOnly Property IsReadOnly() As Boolean
        Get
            ' Checked on every query, so the entries follow Main.vGenMode without being rebuilt.
            Return (Main.vGenMode = Engine.GenMode.Password)
        End Get
    End Property

    Public Overrides ReadOnly Property PropertyType() As System.Type
        Get
            Return GetType(DBDictionary)
        End Get
    End Property

    Public Overrides Function GetValue(ByVal o As Object) As Object
        Return (DirectCast(o, DBDictionaries)).DBDictionaries(index)
    End Function

    ' SetValue sets the property value. In this case 'value' is the new value typed into the
    ' PropertyGrid.
    Public Overrides Sub SetValue(ByVal o As Object, ByVal value As Object)
        Dim component As DBDictionaries
        component = DirectCast(o, DBDictionaries)

        If Not (component Is Nothing) Then
            Dim pdc As System.ComponentModel.PropertyDescriptor = System.ComponentModel.TypeDescriptor.GetProperties(component)("DBDictionaries")
        End If

        ' Replaces the entry in place at the same index of the object passed in.
        component.DBDictionaries(index) = value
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
        ' This is used to give a descriptive tip in the PropertyGrid.
        Get
            Return "Data-bound dictionary."
        End Get
    End Property

    Public Overrides ReadOnly Property Category() As String
        Get
            Return "Data-Bound Dictionaries"
        End Get
    End Property

End Class

''' <summary>
''' A typed list over CollectionBase. It keeps insertion order and allows the same instance more
''' than once.
''' </summary>
Public Class CustomDictionariesCollection
    Inherits CollectionBase
    Default Public Property Item(ByVal Index As Integer) As CustomDictionary
        Get
            ' Throws if Index is out of range. The cast fails if an item of another type was added
            ' through the untyped IList.
            Return DirectCast(List.Item(Index), CustomDictionary)
        End Get
        Set(ByVal Value As CustomDictionary)
            List.Item(Index) = Value
        End Set
    End Property

    Public Function Add(ByVal Dic As CustomDictionary) As Integer
        ' Returns the zero-based position of the new item. CollectionBase rejects Nothing with
        ' ArgumentNullException.
        Add = List.Add(Dic)
    End Function

    Public Sub Insert(ByVal Index As Integer, ByVal Dic As CustomDictionary)
        List.Insert(Index, Dic)
    End Sub

    Public Overloads Sub Clear()
        MyBase.Clear()
    End Sub

    Public Overloads Sub Remove(ByVal Dic As CustomDictionary)
        ' Removes only the first occurrence. CollectionBase throws ArgumentException if the item
        ' is not in the list.
        List.Remove(Dic)
    End Sub

    Public Function Contains(ByVal Dic As CustomDictionary) As Boolean
        Contains = List.Contains(Dic)
    End Function

    Public Function IndexOf(ByVal Dic As CustomDictionary) As Integer
        ' Returns -1 when the item is absent. With duplicates it returns the first position.
        IndexOf = List.IndexOf(Dic)
    End Function
End Class

''' <summary>
''' Settings object for data-bound dictionaries. The list itself is hidden, and its items are shown
''' one by one through the base class.
''' </summary>
Public Class DBDictionaries
    Inherits DBDictionariesPropertyDescriptor

#Region "Properties"
    Dim _DBDictionaries As New DBDictionariesCollection
#End Region
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Hidden from the grid. Each item appears as its own DBDictionaryPropertyDescriptor entry.
    ''' </summary>
    <GlobalizedProperty("Dictionaries", _
                      Description:="Lists all data-bound dictionaries.")> _
                        <System.ComponentModel.Browsable(False)> _
    <GlobalizedCategory("Dictionaries")> _
    Public Property DBDictionaries() As DBDictionariesCollection
        Get
            Return _DBDictionaries
        End Get
        Set(ByVal Value As DBDictionariesCollection)
            _DBDictionaries = Value

        End Set
    End Property
End Class

Public Class DBDictionariesPropertyDescriptor
    Implements System.ComponentModel.ICustomTypeDescriptor

    Private _Dictionaries As DBDictionariesCollection
    'Also, this declaration will require a variable to store the current number of dictionary properties.
    'This is needed to keep track of the proper number of dictionary properties as they come and go:
    Private _pcount As Integer
    'Engine 3.1.0
    'A collection of globalized PropertyDescriptors will then be created:
    Private globalizedProps As System.ComponentModel.PropertyDescriptorCollection

    ''' <summary>
    ''' Builds the grid's list: the wrapped attributed properties, one count entry, then one entry
    ''' per data-bound dictionary, with the tail rebuilt on each call.
    ''' </summary>
    Public Function GetProperties() As System.ComponentModel.PropertyDescriptorCollection Implements System.ComponentModel.ICustomTypeDescriptor.GetProperties
        Dim reflectedProps As PropertyDescriptorCollection
        Dim pd As PropertyDescriptor
        Dim c, p As Integer
        ' The base list is built once and cached. A later attribute filter does not change it.
        If globalizedProps Is Nothing Then
            ' True bypasses this class's own descriptor so that the call does not recurse.
            reflectedProps = TypeDescriptor.GetProperties(Me, True)
            globalizedProps = New PropertyDescriptorCollection(Nothing)

            For Each pd In reflectedProps
                globalizedProps.Add(New GlobalizedPropertyDescriptor(pd))
            Next
            globalizedProps.Add(New NumDBDictionariesPropertyDescriptor(Me))
        Else
            p = globalizedProps.Count
            ' Removes the _pcount + 1 data-bound entries appended on the previous call. They are
            ' always at the end of the cached list.
            For c = 0 To _pcount
                globalizedProps.RemoveAt(p - c)
            Next
        End If
        ' The count comes from Main.vDBDictionaries, while each descriptor reads its name from
        ' Me.DBDictionaries. Me must hold at least that many entries.
        For c = 0 To Main.vDBDictionaries.DBDictionaries.Count - 1
            globalizedProps.Add(New DBDictionaryPropertyDescriptor(Me, c))
        Next
        ' Stored as the count minus one. With no data-bound dictionaries this is -1, and the next
        ' call removes nothing.
        _pcount = Main.vDBDictionaries.DBDictionaries.Count - 1
        Return globalizedProps

    End Function

    Public Function GetProperties(ByVal Attribute() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection Implements System.ComponentModel.ICustomTypeDescriptor.GetProperties
        Dim reflectedProps As PropertyDescriptorCollection
        Dim pd As PropertyDescriptor
        Dim c, p As Integer
        If globalizedProps Is Nothing Then
            reflectedProps = TypeDescriptor.GetProperties(Me, Attribute, True)
            globalizedProps = New PropertyDescriptorCollection(Nothing)

            For Each pd In reflectedProps
                globalizedProps.Add(New GlobalizedPropertyDescriptor(pd))
            Next
            globalizedProps.Add(New NumDBDictionariesPropertyDescriptor(Me))
        Else
            p = globalizedProps.Count
            For c = 0 To _pcount
                globalizedProps.RemoveAt(p - c)
            Next
        End If
        For c = 0 To Main.vDBDictionaries.DBDictionaries.Count - 1
            globalizedProps.Add(New DBDictionaryPropertyDescriptor(Me, c))
        Next
        _pcount = Main.vDBDictionaries.DBDictionaries.Count - 1
        Return globalizedProps
    End Function


    Public Function GetEvents() As System.ComponentModel.EventDescriptorCollection Implements System.ComponentModel.ICustomTypeDescriptor.GetEvents

        Return System.ComponentModel.TypeDescriptor.GetEvents(Me, True)

    End Function

    Public Function GetEvents(ByVal Attribute() As System.Attribute) As System.ComponentModel.EventDescriptorCollection Implements System.ComponentModel.ICustomTypeDescriptor.GetEvents

        Return System.ComponentModel.TypeDescriptor.GetEvents(Me, Attribute, True)

    End Function

    Public Function GetClassName() As String Implements System.ComponentModel.ICustomTypeDescriptor.GetClassName

        Return System.ComponentModel.TypeDescriptor.GetClassName(Me, True)

    End Function

    Public Function GetAttributes() As System.ComponentModel.AttributeCollection Implements System.ComponentModel.ICustomTypeDescriptor.GetAttributes

        Return System.ComponentModel.TypeDescriptor.GetAttributes(Me, True)

    End Function

    Public Function GetComponentName() As String Implements System.ComponentModel.ICustomTypeDescriptor.GetComponentName

        Return System.ComponentModel.TypeDescriptor.GetComponentName(Me, True)

    End Function

    Public Function GetConverter() As System.ComponentModel.TypeConverter Implements System.ComponentModel.ICustomTypeDescriptor.GetConverter

        Return System.ComponentModel.TypeDescriptor.GetConverter(Me, True)

    End Function

    Public Function GetDefaultEvent() As System.ComponentModel.EventDescriptor Implements System.ComponentModel.ICustomTypeDescriptor.GetDefaultEvent

        Return System.ComponentModel.TypeDescriptor.GetDefaultEvent(Me, True)

    End Function

    Public Function GetDefaultProperty() As System.ComponentModel.PropertyDescriptor Implements System.ComponentModel.ICustomTypeDescriptor.GetDefaultProperty

        Return System.ComponentModel.TypeDescriptor.GetDefaultProperty(Me, True)

    End Function

    Public Function GetEditor(ByVal editorBaseType As System.Type) As Object Implements System.ComponentModel.ICustomTypeDescriptor.GetEditor

        Return System.ComponentModel.TypeDescriptor.GetEditor(Me, editorBaseType, True)

    End Function

    Public Function GetPropertyOwner(ByVal pd As System.ComponentModel.PropertyDescriptor) As Object Implements System.ComponentModel.ICustomTypeDescriptor.GetPropertyOwner

        Return Me

    End Function

End Class

''' <summary>
''' A typed list of data-bound dictionaries with the same ordering, duplicate and null rules as
''' CustomDictionariesCollection.
''' </summary>
Public Class DBDictionariesCollection
    Inherits CollectionBase
    Default Public Property Item(ByVal Index As Integer) As DBDictionary
        Get
            Return DirectCast(List.Item(Index), DBDictionary)
        End Get
        Set(ByVal Value As DBDictionary)
            List.Item(Index) = Value
        End Set
    End Property

    Public Function Add(ByVal Dic As DBDictionary) As Integer
        ' Rejects Nothing and returns the zero-based position of the new item.
        Add = List.Add(Dic)
    End Function

    Public Sub Insert(ByVal Index As Integer, ByVal Dic As DBDictionary)
        List.Insert(Index, Dic)
    End Sub

    Public Overloads Sub Clear()
        MyBase.Clear()
    End Sub

    Public Overloads Sub Remove(ByVal Dic As DBDictionary)
        ' Removes only the first occurrence and throws ArgumentException if the item is absent.
        List.Remove(Dic)
    End Sub

    Public Function Contains(ByVal Dic As DBDictionary) As Boolean
        Contains = List.Contains(Dic)
    End Function

    Public Function IndexOf(ByVal Dic As DBDictionary) As Integer
        IndexOf = List.IndexOf(Dic)
    End Function
End Class
