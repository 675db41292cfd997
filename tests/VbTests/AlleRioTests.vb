Imports AlleRio

Public Class AlleRioTests
    <Fact>
    Public Sub Smoke()
        Dim q As New clsQinfo()
        Assert.Equal(CShort(0), q(0))
    End Sub
End Class
