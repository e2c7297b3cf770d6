Public Class StartTests
    <Fact>
    Public Sub ProgramMainIsTheEntryPoint()
        Dim asm = GetType(ProductTesting.Program).Assembly
        Assert.Equal("Main", asm.EntryPoint.Name)
    End Sub
End Class
