Public Class BuildTests
    <Fact>
    Public Sub CubicM3m100IsTheCube()
        Dim f = TestForm.Open()
        Try
            TestForm.ChooseForm(f, "Cubic", "43*2*", "100")
            Assert.StartsWith("Cube ", SuDeclar.NameOfForm(SuDeclar.NoOfForm))
        Finally
            f.Close()
        End Try
    End Sub
End Class
