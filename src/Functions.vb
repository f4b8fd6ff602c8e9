Public Module Functions
    ''' <summary>
    ''' The letter code shown after a user-defined dictionary's name. The built-in dictionaries are
    ''' A to D, so 1 gives "E" and 22 gives "Z"; past Z two letters follow as spreadsheet columns do.
    ''' </summary>
    Public Function NumToStr(ByVal n As Integer) As String
        Dim c As Integer = n + 4
        NumToStr = ""
        Do While c > 0
            c = c - 1
            NumToStr = Chr(65 + c Mod 26) & NumToStr
            c = c \ 26
        Loop
    End Function

    ''' <summary>
    ''' The code of a data-bound dictionary, going on after the user-defined dictionaries.
    ''' </summary>
    Public Function NumToStrDB(ByVal n As Integer) As String
        Return NumToStr(Main.vDictionaries.CustomDictionaries.Count + n)
    End Function
End Module
