''' <summary>
''' The generator. Its mode decides whether the user-defined and data-bound dictionaries can be
''' edited in the grid.
''' </summary>
Public Class Engine
    Public Enum GenMode
        Password
        Username
    End Enum
End Class
