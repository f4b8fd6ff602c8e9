''' <summary>
''' The generator's shared state: the dictionary settings shown in the grid, the generation mode
''' and the variables behind Options.
''' </summary>
Public Module Main
    Public vDictionaries As New Dictionaries
    Public vDBDictionaries As New DBDictionaries
    Public vGenMode As Engine.GenMode
    Public vConcatBefore, vNoSimChars, vCPFilter, vUniqueUsernames As Boolean
    Public vQuiteValidation, vUserQuiteValidation, vDuplicatesCheck, vSimilarPasswords As Boolean
    Public vRandomSeed As Integer
    Public vCPFilterText As String
End Module
