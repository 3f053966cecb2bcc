Partial Public Class frmBBS

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

Private Sub ReadTextToBBS()
    ' Any failure, including a missing readme, is handed on to the caller, which reports it.
    Dim line As String
    Dim rdr As IO.StreamReader = New IO.StreamReader(SharedThings.GetThisDir + "\readme.txt")
    Do
        line = rdr.ReadLine()
        ' Nothing marks end of file; blank lines are still listed.
        If line IsNot Nothing Then
            lstBBS.Items.Add(line)
        End If
    Loop Until line Is Nothing
    rdr.Close()
End Sub


Private Sub frmBBS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try
        ReadTextToBBS()
    Catch ex As Exception
        MsgBox("readme file not found!")
    End Try
End Sub

End Class
