Public Class TestEXETests
    ' The raw argument string in the window, the program ends on Zavřít.
    <Fact>
    Public Sub ShowsCommandLineAndEndsOnClose()
        Using oChild As New Child(Path.Combine(Paths.Bin, "TestEXE.exe"), "one ""two  three""")
            Child.WaitWindow("^Testovac")
            Assert.Equal("one ""two  three""", Child.Name(Child.WaitWindow("^one ")))
            Child.Click("^Zav.*t$")
            Assert.True(oChild.Ended())
        End Using
    End Sub
End Class
