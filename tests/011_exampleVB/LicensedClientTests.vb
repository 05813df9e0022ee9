Imports exampleVB

Public Class LicensedClientTests
    <Fact>
    Public Sub RegisterWithDefaultFieldsIsRefused()
        Using f As New frmLicensedClient
            ' With every field left at its default, Register must be refused: the activation label
            ' reports failure and the licensee reads NO LICENSE.
            Click(f, "btnRegister_Click")
            Assert.StartsWith("Activation Unsuccesful", Member(f, "lblActivation").Text)
            Assert.Equal("NO LICENSE", Member(f, "lblLicensedTo").Text)
        End Using
    End Sub

    <Fact>
    Public Sub UnregisterReportsSuccess()
        Using f As New frmLicensedClient
            Click(f, "btnUnregister_Click")
            Assert.Equal("Unregister Succesful.", Member(f, "lblActivation").Text)
        End Using
    End Sub

    <Fact>
    Public Sub LicenceCheckRefuses()
        ' Starting at True shows that SecurityCheck itself writes False into the argument.
        Dim result As Boolean = True
        SecurityCheck(result)
        Assert.False(result)
    End Sub
End Class
