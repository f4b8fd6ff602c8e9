''' <summary>
''' Shows the dictionary settings in two PropertyGrids. Arguments: the mode (Password or Username),
''' then NAME=PATH for each user-defined dictionary and db:NAME for each data-bound one.
''' </summary>
Module Program
    Sub Main(ByVal args() As String)
        If args.Length > 0 Then vGenMode = [Enum].Parse(GetType(Engine.GenMode), args(0))
        vDictionaries.DefaultDictionary = New Dictionary
        vDictionaries.GivenNamesDictionary = New Dictionary
        vDictionaries.FamilyNamesDictionary = New Dictionary
        vDictionaries.MovieCharactersDictionary = New Dictionary
        For Each arg In args.Skip(1)
            If arg.StartsWith("db:") Then
                vDBDictionaries.DBDictionaries.Add(New DBDictionary With {.Name = arg.Substring(3)})
            Else
                Dim nameAndPath = arg.Split("="c)
                vDictionaries.CustomDictionaries.Add(New CustomDictionary With {.Name = nameAndPath(0), .Path = nameAndPath(1)})
            End If
        Next
        Dim window As New Form With {.Text = "Dictionaries", .Width = 900, .Height = 500}
        window.Controls.Add(New PropertyGrid With {.Dock = DockStyle.Fill, .SelectedObject = vDBDictionaries})
        window.Controls.Add(New PropertyGrid With {.Dock = DockStyle.Left, .Width = 450, .SelectedObject = vDictionaries})
        Application.Run(window)
    End Sub
End Module
