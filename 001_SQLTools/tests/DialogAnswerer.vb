' Answers the modal windows that frmScheduler and frmBBS open, as the user would: notes the text of each message
' box and closes it; fills the file dialog with the licence file and clicks Open, or cancels it when
' there is no licence file.
Friend Class DialogAnswerer
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly licenceFile As String
    Private WithEvents ticker As New Timer With {.Interval = 50}

    Public Sub New(ByVal licenceFile As String)
        Me.licenceFile = licenceFile
        ticker.Start()
    End Sub

    Private Sub ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ticker.Tick
        For Each dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToArray()
            Dim messageText As Reflection.FieldInfo = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If messageText Is Nothing AndAlso licenceFile IsNot Nothing Then
                dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = licenceFile
                dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
            Else
                If messageText IsNot Nothing Then Messages.Add(CStr(messageText.GetValue(dialog)))
                dialog.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ticker.Dispose()
    End Sub
End Class
