Public Class frmSchedulerTests
    Implements IDisposable

    Private ReadOnly resources As New Resources.ResourceManager("SQLTools.Resources", GetType(frmScheduler).Assembly)
    Private ReadOnly form As New frmScheduler("License.dat", "Scheduler.dat")

    Public Sub New()
        ' Started from its output folder, as the program is.
        Directory.SetCurrentDirectory(Application.StartupPath)
        File.Delete("License.dat")
        File.Delete("Scheduler.dat")
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    Private Function Find(ByVal name As String) As Control
        Return form.Controls.Find(name, True).Single()
    End Function

    Private Function Register(ByVal name As String, ByVal email As String, ByVal productId As String, ByVal licenceFile As String) As List(Of String)
        Find("txtName").Text = name
        Find("txtEmail").Text = email
        Find("txtProdID").Text = productId
        Using answerer As New DialogAnswerer(licenceFile)
            CType(Find("btnSchedule"), Button).PerformClick()
            Return answerer.Messages
        End Using
    End Function

    <Fact>
    Public Sub OpensWithTheInstructions()
        Assert.Equal(resources.GetString("InfInstructions"), Find("lblHelp").Text)
    End Sub

    <Fact>
    Public Sub RegisterWithALicenceThatDoesNotMatch()
        Dim licence As String = Path.Combine(Path.GetTempPath(), "not-a-licence.bin")
        File.WriteAllBytes(licence, New Byte(15) {})

        Dim messages As List(Of String) = Register("Ann", "ann@example.com", "P-1", licence)

        Assert.Equal({resources.GetString("InfFileCopied")}, messages)
        Assert.Equal(File.ReadAllBytes(licence), File.ReadAllBytes("License.dat"))
        Assert.True(File.Exists("Scheduler.dat"))
        Assert.Equal(resources.GetString("InfSorryRegInfoNotValid"), Find("MsnPopUpAlert2Ctl1").Text)
    End Sub

    <Theory>
    <InlineData("", "ann@example.com", "P-1")>
    <InlineData("Ann", "", "P-1")>
    <InlineData("Ann", "ann@example.com", "")>
    Public Sub AnEmptyFieldWritesNothing(ByVal name As String, ByVal email As String, ByVal productId As String)
        Assert.Empty(Register(name, email, productId, Nothing))
        Assert.False(File.Exists("Scheduler.dat"))
    End Sub

    <Fact>
    Public Sub NoLicenceFileEndsInTheSignUpNotFoundBox()
        Assert.Equal({resources.GetString("ErrSignUpNotFound")}, Register("Ann", "ann@example.com", "P-1", Nothing))
    End Sub
End Class
