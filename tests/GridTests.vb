''' <summary>
''' Checks, through TypeDescriptor as a PropertyGrid would query it, the entries that the two
''' dictionary settings objects expose: their labels with letter codes, categories, the read-only
''' count entry, editability that follows vGenMode, writing through an entry, and relabelling after
''' a removal. It also checks that both typed lists behave as ordered lists. The tests reassign the
''' module-level state in Main, so they rely on the assembly-wide CollectionBehavior setting in
''' OptionsTests that runs tests one at a time.
''' </summary>
Public Class GridTests
    ''' <summary>
    ''' Used as a filter so that only browsable entries are returned, matching what the grid shows.
    ''' </summary>
    Private Shared ReadOnly Browsable As Attribute() = {BrowsableAttribute.Yes}

    Private Shared Function Labels(props As PropertyDescriptorCollection) As String()
        ' Joining each DisplayName and Category into one string lets a single assertion check
        ' order, text and category together.
        Return props.Cast(Of PropertyDescriptor).Select(Function(p) p.DisplayName & "|" & p.Category).ToArray()
    End Function

    <Fact>
    Public Sub DictionariesShowGlobalizedEntriesAndOneEntryPerUserDictionary()
        vGenMode = Engine.GenMode.Password
        vDictionaries = New Dictionaries()
        vDictionaries.CustomDictionaries.Add(New CustomDictionary With {.Name = "Cities"})
        vDictionaries.CustomDictionaries.Add(New CustomDictionary With {.Name = "Pets"})

        Dim props = TypeDescriptor.GetProperties(vDictionaries, Browsable)
        ' Four built-in entries A to D come first, then the count entry, then one entry per user
        ' dictionary starting at E, since NumToStr(1) is "E".
        Assert.Equal({"Default Dictionary (A)|Built-in Dictionaries", "Given Names (B)|Topical Dictionaries",
            "Family Names (C)|Topical Dictionaries", "Movie Characters (D)|Topical Dictionaries",
            "Dictionaries|Custom Dictionaries", "Cities (E)|Custom Dictionaries", "Pets (F)|Custom Dictionaries"}, Labels(props))
        Assert.Equal("Movie characters dictionary.", props("MovieCharactersDictionary").Description)
        Assert.Equal(2, props("Dictionaries").GetValue(vDictionaries))
        Assert.True(props("Dictionaries").IsReadOnly)
        Assert.True(props("Pets (F)").IsReadOnly)
        vGenMode = Engine.GenMode.Username
        ' The same descriptor flips without being fetched again, so IsReadOnly is evaluated on
        ' each call against the current vGenMode.
        Assert.False(props("Pets (F)").IsReadOnly)

        Dim towns As New CustomDictionary With {.Name = "Towns"}
        ' SetValue on an entry replaces the list item at that position rather than editing the
        ' existing dictionary.
        props("Cities (E)").SetValue(vDictionaries, towns)
        Assert.Same(towns, vDictionaries.CustomDictionaries(0))

        vDictionaries.CustomDictionaries.Remove(towns)
        ' Once the first item is removed, Pets moves up to E. Skip(4) drops the built-in entries.
        Assert.Equal({"Dictionaries|Custom Dictionaries", "Pets (E)|Custom Dictionaries"},
            Labels(TypeDescriptor.GetProperties(vDictionaries, Browsable)).Skip(4))
        ' 22 added to the one left makes 23. NumToStr(23) starts with c=27; the first pass gives
        ' c=26, then "A" and c=1; the second pass gives c=0 and "A", so the result is "AA". For
        ' 22, c=26 becomes 25, giving "Z".
        For n = 2 To 23
            vDictionaries.CustomDictionaries.Add(New CustomDictionary With {.Name = "D" & n})
        Next
        Dim all = Labels(TypeDescriptor.GetProperties(vDictionaries, Browsable))
        Assert.Equal(4 + 1 + 23, all.Length)
        Assert.Equal({"D22 (Z)|Custom Dictionaries", "D23 (AA)|Custom Dictionaries"}, all.Skip(26))
    End Sub

    <Fact>
    Public Sub DataBoundDictionariesGoOnAfterTheUserDictionaries()
        vGenMode = Engine.GenMode.Password
        vDictionaries = New Dictionaries()
        vDictionaries.CustomDictionaries.Add(New CustomDictionary With {.Name = "Cities"})
        vDBDictionaries = New DBDictionaries()
        Dim words As New DBDictionary With {.Name = "Words"}
        vDBDictionaries.DBDictionaries.Add(words)
        vDBDictionaries.DBDictionaries.Add(New DBDictionary With {.Name = "Names"})

        Dim props = TypeDescriptor.GetProperties(vDBDictionaries, Browsable)
        ' Data-bound codes continue after the one user dictionary: NumToStrDB(1) = NumToStr(1+1) =
        ' "F".
        Assert.Equal({"Dictionaries|Data-Bound Dictionaries", "Words (F)|Data-Bound Dictionaries",
            "Names (G)|Data-Bound Dictionaries"}, Labels(props))
        Assert.Equal(2, props("Dictionaries").GetValue(vDBDictionaries))
        Assert.True(props("Words (F)").IsReadOnly)
        vGenMode = Engine.GenMode.Username
        Assert.False(props("Words (F)").IsReadOnly)

        Dim lexicon As New DBDictionary With {.Name = "Lexicon"}
        props("Names (G)").SetValue(vDBDictionaries, lexicon)
        Assert.Same(lexicon, vDBDictionaries.DBDictionaries(1))

        vDBDictionaries.DBDictionaries.Remove(words)
        ' Lexicon replaced Names at index 1, so removing Words moves it to index 0 and its code
        ' becomes F.
        Assert.Equal({"Dictionaries|Data-Bound Dictionaries", "Lexicon (F)|Data-Bound Dictionaries"},
            Labels(TypeDescriptor.GetProperties(vDBDictionaries, Browsable)))
    End Sub

    <Fact>
    Public Sub ListsKeepOrderAndRemoveTheFirstOccurrence()
        CheckList(New CustomDictionariesCollection, New CustomDictionary, New CustomDictionary, New CustomDictionary)
        CheckList(New DBDictionariesCollection, New DBDictionary, New DBDictionary, New DBDictionary)
    End Sub

    ' Late bound, so that the typed members of either list are called.
    Private Shared Sub CheckList(list As Object, a As Object, b As Object, c As Object)
        ' Add must return the index the item took.
        Assert.Equal(0, list.Add(a))
        Assert.Equal(1, list.Add(b))
        list.Insert(1, c)
        list.Add(a)
        ' Only the first occurrence of a is removed, which leaves c, b, a.
        list.Remove(a)
        Assert.Equal({c, b, a}, DirectCast(list, IEnumerable).Cast(Of Object))
        Assert.True(list.Contains(b))
        Assert.Equal(2, list.IndexOf(a))
        list.Clear()
        Assert.Equal(-1, list.IndexOf(a))
    End Sub
End Class
