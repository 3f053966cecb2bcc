' Stand-in for the Outlook mail program, a host that is not rebuilt here. The selected mails come from
' the folder named by the environment variable OUTLOOK_SELECTION: each subfolder is one selected mail,
' and its files in name order are that mail's attachments. No such folder: nothing is selected.
Namespace Outlook
    Public Class Application
        Public Function ActiveExplorer() As Explorer
            Return New Explorer
        End Function
    End Class

    Public Class Explorer
        Public ReadOnly Property Selection As Selection
            Get
                Return New Selection(Environment.GetEnvironmentVariable("OUTLOOK_SELECTION"))
            End Get
        End Property
    End Class

    Public Class Selection
        Private ReadOnly mailFolders() As String = {}

        Friend Sub New(ByVal folder As String)
            If Not String.IsNullOrEmpty(folder) AndAlso Directory.Exists(folder) Then
                mailFolders = Directory.GetDirectories(folder)
                Array.Sort(mailFolders, StringComparer.Ordinal)
            End If
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mailFolders.Length
            End Get
        End Property

        Public Function Item(ByVal index As Integer) As Object
            Return New MailItem(mailFolders(index - 1))
        End Function
    End Class

    Public Class MailItem
        Public ReadOnly Property Attachments As Attachments

        Friend Sub New(ByVal folder As String)
            Attachments = New Attachments(folder)
        End Sub
    End Class

    Public Class Attachments
        Private ReadOnly files() As String

        Friend Sub New(ByVal folder As String)
            files = Directory.GetFiles(folder)
            Array.Sort(files, StringComparer.Ordinal)
        End Sub

        Public Function Item(ByVal index As Integer) As Attachment
            Return New Attachment(files(index - 1))
        End Function
    End Class

    Public Class Attachment
        Private ReadOnly file As String

        Friend Sub New(ByVal file As String)
            Me.file = file
        End Sub

        Public Sub SaveAsFile(ByVal path As String)
            IO.File.Copy(file, path, True)
        End Sub
    End Class
End Namespace
