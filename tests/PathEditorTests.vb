Imports System.Drawing.Design
Imports System.Windows.Forms

Public Class PathEditorTests
    Private Shared Function AllControls(c As Control) As IEnumerable(Of Control)
        ' Recursive, so controls nested inside the grid or the dialog are found too.
        Return c.Controls.Cast(Of Control).SelectMany(Function(k) {k}.Concat(AllControls(k)))
    End Function

    Private Shared Function PathRow(grid As PropertyGrid) As GridItem
        ' Climbs to the root from whichever item is selected. Root items are indexed by category
        ' label, then by entry label, then by Path.
        Dim root = grid.SelectedGridItem
        Do While root.Parent IsNot Nothing
            root = root.Parent
        Loop
        Return root.GridItems("Built-in Dictionaries").GridItems("Default Dictionary (A)").GridItems("Path")
    End Function

    ' Selects the Path row, clicks its ellipsis button and, once the file dialog is open, hands
    ' the dialog to answer.
    Private Shared Sub ClickEllipsis(grid As PropertyGrid, answer As Action(Of Form))
        grid.SelectedGridItem = PathRow(grid)
        ' Clicking the ellipsis opens a modal dialog that blocks until closed, so the answer has
        ' to run from a timer tick during the dialog's message loop. The 300 ms gives the dialog
        ' time to open, and the newest open form is taken as the dialog.
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   answer(Application.OpenForms(Application.OpenForms.Count - 1))
                               End Sub
        timer.Start()
        ' Once the Path row is selected, its ellipsis is expected to be the only visible button in
        ' the grid.
        AllControls(grid).OfType(Of Button).Single(Function(b) b.Visible).PerformClick()
    End Sub

    <Fact>
    Public Sub PathRowPicksTheDictionaryFileInTheOpenFileDialog()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "cities.dic")
        IO.File.WriteAllText(file, "Paris")
        vDictionaries = New Dictionaries With {.DefaultDictionary = New Dictionary With {.Path = "old.dic"}}
        Using window As New Form, grid As New PropertyGrid With {.Dock = DockStyle.Fill}
            window.Controls.Add(grid)
            window.Show()
            grid.SelectedObject = vDictionaries
            Dim editor As UITypeEditor = PathRow(grid).PropertyDescriptor.GetEditor(GetType(UITypeEditor))
            Assert.Equal(UITypeEditorEditStyle.Modal, editor.GetEditStyle(PathRow(grid)))
            ' Without a context the editor is expected to return the value unchanged.
            Assert.Equal("kept.dic", editor.EditValue(Nothing, Nothing, "kept.dic"))
            Assert.Equal("kept.dic", editor.EditValue(PathRow(grid), Nothing, "kept.dic"))

            Dim title = "", types = ""
            ClickEllipsis(grid, Sub(dialog)
                                    title = dialog.Text
                                    Dim combos = AllControls(dialog).OfType(Of ComboBox).ToList()
                                    types = String.Join(";", combos.SelectMany(Function(c) c.Items.Cast(Of Object)))
                                    ' The combo with empty text is taken as the file-name box.
                                    ' Typing the path there and clicking Open accepts it.
                                    combos.Single(Function(c) c.Text = "").Text = file
                                    AllControls(dialog).OfType(Of Button).Single(Function(b) b.Text = "Open").PerformClick()
                                End Sub)
            Assert.Equal("Select Dictionary...", title)
            Assert.Contains("Dictionaries (*.dic);Text Files (*.txt)", types)
            Assert.Equal(file, vDictionaries.DefaultDictionary.Path)

            ' Closing the dialog without choosing a file must leave Path as it was.
            ClickEllipsis(grid, Sub(dialog) dialog.Close())
            Assert.Equal(file, vDictionaries.DefaultDictionary.Path)
        End Using
    End Sub
End Class
