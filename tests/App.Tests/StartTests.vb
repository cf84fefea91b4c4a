<Collection("Program")>
Public Class StartTests
    Private ReadOnly program As ProgramFixture

    Public Sub New(program As ProgramFixture)
        Me.program = program
    End Sub

    <Fact>
    Public Sub SigningInAsAdminOpensTheMainWindowOnTheUpgradedDataFile()
        Assert.True(program.Dashboard.Visible)
        Assert.Equal("frmdashboard", program.Dashboard.Name)
        Assert.True(program.Dashboard.HasAdminRights)
        Assert.False(String.IsNullOrEmpty(program.Dashboard.UserId))
        Using con As New SqlServerCe.SqlCeConnection(BillingData.GetConnectionString())
            con.Open()
            Assert.Equal("51", New SqlServerCe.SqlCeCommand("Select DatabaseVer from AppSettings", con).ExecuteScalar().ToString())
        End Using
    End Sub
End Class
