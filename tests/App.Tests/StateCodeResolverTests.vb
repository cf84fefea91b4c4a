''' <summary>
''' Checks that a pin code starting 110 resolves to Delhi.
''' </summary>
Public Class StateCodeResolverTests
    <Fact>
    Public Sub GetStateNameReadsTheStateFromThePinCodePrefix()
        Assert.Equal("Delhi", StateCodeResolver.GetStateName("110001"))
    End Sub
End Class
