''' <summary>
''' Drives a shown frmScheduler as a user would: controls are found by name, drag and click events
''' are raised through Control's protected methods by reflection, and a DialogAnswerer closes each
''' modal window while keeping the message box texts. xUnit makes a new instance per test, so every
''' test gets a new form, with License.dat and Scheduler.dat deleted from the startup folder.
''' </summary>
Public Class frmSchedulerTests
    Implements IDisposable

    Private ReadOnly resources As New Resources.ResourceManager("SQLTools.Resources", GetType(frmScheduler).Assembly)
    ''' <summary>
    ''' Field initializers run before New, so the form is built before the folder is set and the
    ''' files are deleted, and it is shown only afterwards.
    ''' </summary>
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
        ' Searches nested containers too; Single throws when the name is missing or appears twice.
        Return form.Controls.Find(name, True).Single()
    End Function

    Private Function Register(ByVal name As String, ByVal email As String, ByVal productId As String, ByVal licenceFile As String) As List(Of String)
        Find("txtName").Text = name
        Find("txtEmail").Text = email
        Find("txtProdID").Text = productId
        ' The click runs synchronously, and any dialog it opens runs its own message loop, so the
        ' answerer's timer fires inside it and closes it.
        Using answerer As New DialogAnswerer(licenceFile)
            CType(Find("btnSchedule"), Button).PerformClick()
            Return answerer.Messages
        End Using
    End Function

    ' Raises a protected event method of the control, as Windows Forms does for a real drop or click.
    Private Sub Raise(ByVal control As Control, ByVal eventMethod As String, ByVal args As EventArgs)
        ' The method is looked up on Control but invoked on the instance, so the control's own
        ' overrides and the form's handlers run.
        GetType(Control).GetMethod(eventMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {args})
    End Sub

    Private Function Drop(ByVal data As DataObject) As List(Of String)
        Dim picture As Control = Find("PictureBox2")
        Assert.True(picture.AllowDrop)
        ' The effect starts at None, so the Copy checked below can only come from the form's
        ' DragEnter handling.
        Dim args As New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
        Raise(picture, "OnDragEnter", args)
        Assert.Equal(DragDropEffects.Copy, args.Effect)
        Using answerer As New DialogAnswerer(Nothing)
            Raise(picture, "OnDragDrop", args)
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

        ' Only the copy notice appears; the mismatch shows in the popup text instead, and the
        ' schedule file is written anyway.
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
        ' No message box appears and Scheduler.dat is not created when any one of the three fields
        ' is empty.
        Assert.Empty(Register(name, email, productId, Nothing))
        Assert.False(File.Exists("Scheduler.dat"))
    End Sub

    <Fact>
    Public Sub NoLicenceFileEndsInTheSignUpNotFoundBox()
        Assert.Equal({resources.GetString("ErrSignUpNotFound")}, Register("Ann", "ann@example.com", "P-1", Nothing))
    End Sub

    <Fact>
    Public Sub DroppedFileBecomesTheLicence()
        Dim licence As String = Path.Combine(Path.GetTempPath(), "dropped.bin")
        File.WriteAllBytes(licence, {1, 2, 3})
        Dim data As New DataObject(DataFormats.FileDrop, New String() {licence})

        Assert.Contains(resources.GetString("InfFileCopied"), Drop(data))
        Assert.Equal({CByte(1), CByte(2), CByte(3)}, File.ReadAllBytes("License.dat"))
    End Sub

    <Fact>
    Public Sub DataOfAnotherKindIsRefused()
        ' Here the effect starts at Copy, so None after DragEnter shows that the text data was
        ' refused.
        Dim args As New DragEventArgs(New DataObject(DataFormats.Text, "text"), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        Raise(Find("PictureBox2"), "OnDragEnter", args)
        Assert.Equal(DragDropEffects.None, args.Effect)
    End Sub

    <Fact>
    Public Sub DroppedMailAttachmentBecomesTheLicence()
        Dim selection As String = Path.Combine(Path.GetTempPath(), "outlook-selection")
        ' Cleared first, since every subfolder left from an earlier run would count as one more
        ' selected mail.
        If Directory.Exists(selection) Then Directory.Delete(selection, True)
        Directory.CreateDirectory(Path.Combine(selection, "mail1"))
        File.WriteAllBytes(Path.Combine(selection, "mail1", "licence.bin"), {4, 5, 6})
        Environment.SetEnvironmentVariable("OUTLOOK_SELECTION", selection)

        ' The dropped stream is empty, so the bytes can only come from the first attachment of the
        ' selection set up above.
        Assert.Equal({resources.GetString("InfFileCopied")}, Drop(New DataObject("FileGroupDescriptor", New MemoryStream())))
        Assert.Equal({CByte(4), CByte(5), CByte(6)}, File.ReadAllBytes("License.dat"))
    End Sub

    <Fact>
    Public Sub CloseBoxHidesThePopup()
        Dim popup As Control = Find("MsnPopUpAlert2Ctl1")
        ' The popup's close box spans x from Width - 20 to Width - 4 and y from 2 to 18, so a
        ' click at (Width - 10, 10) lands inside it.
        Raise(popup, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, popup.Width - 10, 10, 0))
        Assert.False(popup.Visible)
    End Sub
End Class
