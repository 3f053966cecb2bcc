''' <summary>
''' Writes or deletes readme.txt beside the program, then shows a new frmBBS and copies out the
''' items of lstBBS before the form is disposed, so each test sees the list as built from the readme
''' at that moment.
''' </summary>
Public Class frmBBSTests
    Private ReadOnly readme As String = Path.Combine(Application.StartupPath, "readme.txt")

    Private Function ListedLines() As Object()
        Using form As New frmBBS
            form.Show()
            Dim items As ListBox.ObjectCollection = CType(form.Controls("lstBBS"), ListBox).Items
            ' An upper bound of Count - 1 gives exactly Count slots, and an empty list gives a
            ' zero-length array.
            Dim lines(items.Count - 1) As Object
            items.CopyTo(lines, 0)
            Return lines
        End Using
    End Function

    <Fact>
    Public Sub ListsReadmeLineByLineKeepingBlankLines()
        File.WriteAllText(readme, "Notes" & vbCrLf & vbCrLf & "- fixed")
        Assert.Equal(New Object() {"Notes", "", "- fixed"}, ListedLines())
    End Sub

    <Fact>
    Public Sub NoReadmeLeavesTheListEmptyAndSaysSo()
        File.Delete(readme)
        ' The answerer is made before the form, so it can close the not-found box raised while the
        ' form is shown.
        Using answerer As New DialogAnswerer(Nothing)
            Assert.Empty(ListedLines())
            Assert.Equal(New String() {"readme file not found!"}, answerer.Messages)
        End Using
    End Sub
End Class
