<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class OptionsTests
    <Fact>
    Public Sub PropertiesStoreIntoAndReadFromTheSharedState()
        ' Seven boolean properties are set, yet all eight globals are expected True afterwards, so
        ' one property also sets vUserQuiteValidation. UniquePasswords is stored in
        ' vDuplicatesCheck.
        Dim o As New Options With {.ConcatenateBefore = True, .NoSimilarCharacters = True, .UseCPFilter = True,
            .UniqueUsernames = True, .QuiteValidation = True, .UniquePasswords = True, .SimilarPasswords = True,
            .RandomSeed = 42, .CPFilter = "[0-9]"}
        Assert.Equal({True, True, True, True, True, True, True, True}, {vConcatBefore, vNoSimChars, vCPFilter,
            vUniqueUsernames, vQuiteValidation, vUserQuiteValidation, vDuplicatesCheck, vSimilarPasswords})
        Assert.Equal(42, vRandomSeed)
        Assert.Equal("[0-9]", vCPFilterText)

        ' Changing the globals directly must show through the getters, so they read the shared
        ' state rather than keep copies.
        vConcatBefore = False : vNoSimChars = False : vCPFilter = False : vUniqueUsernames = False
        vQuiteValidation = False : vDuplicatesCheck = False : vSimilarPasswords = False
        vRandomSeed = 7 : vCPFilterText = "x"
        Assert.Equal({False, False, False, False, False, False, False}, {o.ConcatenateBefore, o.NoSimilarCharacters,
            o.UseCPFilter, o.UniqueUsernames, o.QuiteValidation, o.UniquePasswords, o.SimilarPasswords})
        Assert.Equal(7, o.RandomSeed)
        Assert.Equal("x", o.CPFilter)
    End Sub
End Class
