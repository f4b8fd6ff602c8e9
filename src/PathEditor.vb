' Supplies a modal property-grid editor for picking a dictionary file. GetEditStyle reports Modal
' when an instance is being edited, which lets the grid call EditValue. EditValue shows an
' open-file dialog in the Dictionaries folder under the startup path and returns the chosen file
' name, or the Dictionary's current Path on cancel.
Imports System.Drawing.Design
Imports System.ComponentModel
Imports System.Windows
Imports System.Windows.Forms
Imports System.Windows.Forms.Design

Friend Class PathEditor
    Inherits UITypeEditor
    Private edSvc As IWindowsFormsEditorService
    Public Overloads Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        ' Without a context instance or a provider, the incoming value is returned unchanged.
        If Not context Is Nothing AndAlso Not context.Instance Is Nothing AndAlso Not provider Is Nothing Then
            edSvc = _
             CType(provider.GetService(GetType(IWindowsFormsEditorService)), _
             IWindowsFormsEditorService)
            If Not edSvc Is Nothing Then

                Dim openFileDialog1 As New OpenFileDialog()

                With openFileDialog1
                    ' Initialize the FileDialog
                    .Filter = "Dictionaries (*.dic)|*.dic|Text Files (*.txt)|*.txt"
                    .Multiselect = False
                    .Title = "Select Dictionary..."
                    .InitialDirectory = Application.StartupPath & "\Dictionaries"
                    .DefaultExt = "dic"
                    ' Setting CheckFileExists means an accepted result names an existing file.
                    .CheckFileExists = True
                    .CheckPathExists = True
                End With

                ' This cast throws before the dialog opens if the edited instance is not a
                ' Dictionary.
                Dim vDict As Dictionary = CType(context.Instance, Dictionary)

                Dim myResult As DialogResult = openFileDialog1.ShowDialog()

                ' Only Cancel reverts, and it reads the instance's Path rather than the incoming
                ' value.
                If myResult = DialogResult.Cancel Then
                    value = vDict.Path
                Else
                    value = openFileDialog1.FileName
                End If

                Return value
            End If
        End If
        Return value
    End Function

    Public Overloads Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        ' Without an instance, the base style is used, which is None for UITypeEditor.
        If Not context Is Nothing AndAlso Not context.Instance Is Nothing Then
            Return UITypeEditorEditStyle.Modal
        End If
        Return MyBase.GetEditStyle(context)
    End Function

End Class
