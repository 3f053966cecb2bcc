Imports SQLTools.DCUtils
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Diagnostics
Imports System.Runtime.InteropServices.ComTypes
Imports System.Windows.Forms


Public Class frmScheduler
    Inherits System.Windows.Forms.Form
    Public Sub New(ByVal MyFile1 As String, ByVal MyFile2 As String)
        MyBase.New()

        MyFileName1 = MyFile1
        MyFileName2 = MyFile2

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Const MAX_PATH As Integer = 260

    Private MyRCVatIncluded As Boolean
    Private MyRCServiceFee As Boolean
    Private RegOK As Boolean
    Private MyFileName1 As String
    Private MyFileName2 As String
    Private _filePath As String = ""
    Private Shared ArchiveData() As Byte
    Private Shared fileEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("ISO-8859-1")
    Public Val1 As String
    Public Val2 As String
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Public Val3 As String

    Private Sub CreateSchedulerFile()
        Dim MyMarker As Byte = 1

        Dim MyDCutils As New DCutils
        'Write Data to EncData
        ArchiveData = EncryptTripleDES(txtName.Text + "|" + txtEmail.Text + "|" + txtProdID.Text, "Encoding.GetEncoding(iso-8859-1)")

        ' Add an Array item so that it has enough enough space
        ReDim Preserve ArchiveData(ArchiveData.Length)

        ' Add a flag in the last byte of the array to ensure authentication when the license will be read
        ArchiveData.SetValue(MyMarker, ArchiveData.Length - 1)
        'Write the data.
        WriteOutputData(GetThisDir() & MyFileName2, ArchiveData)
    End Sub


    Public Shared Sub WriteOutputData(ByVal pathname As String, ByVal data() As Byte)
        Dim fs As New FileStream(pathname, FileMode.Create)
        Dim w As New BinaryWriter(fs)
        w.Write(data)
        w.Close()
        fs.Close()
    End Sub

    Private Sub btnSchedule_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSchedule.Click

        If txtName.Text = "" Then Exit Sub
        If txtEmail.Text = "" Then Exit Sub
        If txtProdID.Text = "" Then Exit Sub

        With Me.OpenFileDialog1
            .Filter = "bin Files (*.bin)|*.bin"
            .FilterIndex = 1
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .Title = "Select the license file you've received by e-mail"
        End With

        Dim MyResult As DialogResult = OpenFileDialog1.ShowDialog()

        'User file is selected gui return script

        If MyResult = System.Windows.Forms.DialogResult.OK Then
            'Test the a file is present in the directory
            'If present we Replace
            'Else add file
            Dim fileName As String = MyFileName1
            If System.IO.File.Exists(fileName) Then
                System.IO.File.Delete(fileName)
                'then add new App.xyz
            End If

            System.IO.File.Copy(OpenFileDialog1.FileName, fileName)
            MsgBox(My.Resources.InfFileCopied, MsgBoxStyle.Exclamation, My.Resources.InfProdName)
        End If

        Try

            'Write the license file
            CreateSchedulerFile()

            If File.Exists(GetThisDir() + "\" + MyFileName1) = False Then
                MsgBox(My.Resources.ErrSignUpNotFound, MsgBoxStyle.Exclamation, My.Resources.InfProdName)
                Exit Sub
            End If
            If File.Exists(GetThisDir() + "\" + MyFileName2) = False Then
                MsgBox(My.Resources.ErrFileNotFound, MsgBoxStyle.Exclamation, My.Resources.InfProdName)
                Exit Sub
            End If

            'Compare the two files
            Dim myname As String = GetThisDir() + "\" + MyFileName1
            Dim mapdf As String = GetThisDir() + "\" + MyFileName2
            Dim FilesAreEqual As Boolean = CompareFiles(myname, mapdf)

            'If files are equal
            If FilesAreEqual = True Then
                MsgBox(My.Resources.InfPleaseRestart)
                Me.MsnPopUpAlert2Ctl1.Visible = True
                Me.MsnPopUpAlert2Ctl1.Text = My.Resources.InfFullVersionActivated & vbCrLf &
                My.Resources.InfRegisteredTo & vbCrLf &
                My.Resources.InfName & Val1 & vbCrLf &
                My.Resources.InfEmail & Val2 & vbCrLf &
                My.Resources.InfProductID & Val3
                Me.MsnPopUpAlert2Ctl1.TextAsHyperlink = False
            Else
                Me.MsnPopUpAlert2Ctl1.Visible = True
                Me.MsnPopUpAlert2Ctl1.TextAsHyperlink = False
                Me.MsnPopUpAlert2Ctl1.Text = My.Resources.InfSorryRegInfoNotValid

            End If
        Catch ex As Exception
            MsgBox(My.Resources.InfErrorDetected)

        End Try

    End Sub
    Function GetThisDir() As String

        Return Application.StartupPath & "\"

    End Function
    Function ReadLicenseFile(ByVal File1 As String) As String

        Dim filecontents() As Byte  'We want to read in the license file (should be small)

        'Open the license File
        Dim myIn As New IO.BinaryReader(IO.File.OpenRead(File1))

        Try
            Do While (myIn.BaseStream.Position < myIn.BaseStream.Length)
                filecontents = myIn.ReadBytes(CInt(myIn.BaseStream.Length))
            Loop
        Catch ex As Exception
        Finally
            myIn.Close()
        End Try
        Dim NewarchiveData As New DCutils
        Return DecryptTripleDES(filecontents, "Encoding.GetEncoding(iso-8859-1)")
    End Function
    Function CompareFiles(ByVal File1 As String, ByVal file2 As String) As Boolean
        Dim MyReadByte As Byte = 0
        Dim MyControlByte As Byte = 0
        Dim myIn As New IO.BinaryReader(IO.File.OpenRead(File1))
        Dim myControl As New IO.BinaryReader(IO.File.OpenRead(file2))

        'Begin compare
        Try

            While (myIn.BaseStream.Position < myIn.BaseStream.Length)
                MyReadByte = myIn.ReadByte()
                MyControlByte = myControl.ReadByte()

                If MyReadByte <> MyControlByte Then

                    myIn.Close()
                    myControl.Close()

                    'If different it is pirated

                    Return False

                End If
            End While

            'Read last byte of the file. If its value is equal to 1 it ok else pirate
            'This will serve us to detect that the guy tried to modify the original rergistration file to make it fit
            If myControl.ReadByte() = 1 Then
                myIn.Close()
                myControl.Close()

                'Read the decryted file and split the values (name, email and ProductID) separated by | in array
                Dim MyArray() As String = ReadLicenseFile(MyFileName1).Split("|")
                Val1 = MyArray(0)
                Val2 = MyArray(1)
                Val3 = MyArray(2)
                Return True
            Else
                myIn.Close()
                myControl.Close()

                'If different it is pirated

                Return False
            End If

        Catch ex As Exception
            myIn.Close()
            myControl.Close()
        End Try

    End Function

    Private Sub PictureBox2_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles PictureBox2.DragDrop
        Dim strFileName As String
        Dim astrFiles() As String
        astrFiles = Nothing

        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop, False) Then
                ' Move files into document folder
                astrFiles = e.Data.GetData(DataFormats.FileDrop)
                MsgBox("Dropping license file")
                Dim strfile As String
                For Each strfile In astrFiles

                    strFileName = MyFileName1

                    If System.IO.File.Exists(strFileName) Then
                        System.IO.File.Delete(strFileName)
                        'then add new App.xyz
                    End If

                    System.IO.File.Copy(strfile, strFileName)
                    MsgBox(My.Resources.InfFileCopied, MsgBoxStyle.Exclamation, My.Resources.InfProdName)

                Next strfile

            ElseIf e.Data.GetDataPresent("FileGroupDescriptor") Then

                ' OK, we are outlook or alike (that uses filegroupdescriptorW and filegroupdescriptorA)
                Dim outlook As New Outlook.Application
                Dim strTmpPath As String = System.IO.Path.GetTempPath()
                Dim explorer As Outlook.Explorer = outlook.ActiveExplorer()
                Dim selection As Outlook.Selection = explorer.Selection
                Dim strDestFIleName As String
                Dim objtempmail As Object
                Dim attachments As Outlook.Attachments

                Dim i As Integer


                For i = 1 To selection.Count
                    ' Somebody might select more than 1 file, so let's get them all... ;)
                    objtempmail = selection.Item(i)


                    ' should be a mailitem
                    attachments = objtempmail.Attachments

                    ' Get temp path

                    strDestFIleName = MyFileName1

                    strDestFIleName = RenameExtension(strDestFIleName)
                    strDestFIleName = strTmpPath & strDestFIleName

                    attachments.Item(i).SaveAsFile(strDestFIleName)

                    ' add file.
                    strFileName = GetThisDir() & StripFileNameFromPath(strDestFIleName)

                    If System.IO.File.Exists(strFileName) Then
                        System.IO.File.Delete(strFileName)
                    End If

                    ' Add drop file
                    System.IO.File.Copy(strDestFIleName, strFileName)
                    MsgBox(My.Resources.InfFileCopied, MsgBoxStyle.Exclamation, My.Resources.InfProdName)


                Next i

            Else
                ' Somebody drops something we dont recognize
                e.Effect = DragDropEffects.None
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(My.Resources.ErrDragDropError, MsgBoxStyle.Exclamation, My.Resources.InfProdName)
        End Try

    End Sub
    Private Function RenameExtension(ByVal MySourceFile) As String
        Dim strSourceFileName As String
        Dim strDestFileName As String

        strSourceFileName = MySourceFile
        strDestFileName = System.IO.Path.ChangeExtension(strSourceFileName, ".dat")

        Return strDestFileName

    End Function
    Private Sub PictureBox2_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles PictureBox2.DragEnter

        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            e.Effect = DragDropEffects.Copy
            'Get the nam of (batch) files
        ElseIf (e.Data.GetDataPresent("FileGroupDescriptor")) Then
            ' OK, we are outlook or alike (that uses filegroupdescriptorW and filegroupdescriptorA)
            e.Effect = DragDropEffects.Copy
        Else
            ' Somebody drops something we dont recognize
            e.Effect = DragDropEffects.None
        End If

    End Sub
    Function StripFileNameFromPath(ByVal MyString As String) As Object

        Dim strPath As String = MyString
        Dim myLen As Integer
        Dim strFixed As String

        Try

            myLen = InStrRev(strPath.Trim, System.IO.Path.DirectorySeparatorChar)

            If myLen = 0 Then
                'No FileName
                strFixed = strPath.Trim
            Else
                strFixed = Microsoft.VisualBasic.Right(strPath.Trim, Len(strPath.Trim) - myLen)
            End If

            Return strFixed

        Catch ex As Exception

        End Try

    End Function
    Private Sub MsnPopUpAlert2Ctl1_CloseButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MsnPopUpAlert2Ctl1.CloseButtonClick

        Me.MsnPopUpAlert2Ctl1.Visible = False

    End Sub

    Private Sub MsnPopUpAlert2Ctl1_TextClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MsnPopUpAlert2Ctl1.TextClicked

        System.Diagnostics.Process.Start(My.Resources.InfMailTo)

    End Sub

    Private Sub frmScheduler_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.lblHelp.Text = My.Resources.InfInstructions

    End Sub
    Function Rabarber(ByVal File1 As String, ByVal file2 As String) As Boolean
        Dim MyReadByte As Byte = 0
        Dim MyControlByte As Byte = 0
        Dim myIn As New IO.BinaryReader(IO.File.OpenRead(File1))
        Dim myControl As New IO.BinaryReader(IO.File.OpenRead(file2))

        'Begin compare
        Try

            While (myIn.BaseStream.Position < myIn.BaseStream.Length)
                MyReadByte = myIn.ReadByte()
                MyControlByte = myControl.ReadByte()

                If MyReadByte <> MyControlByte Then

                    myIn.Close()
                    myControl.Close()

                    'If different it is pirated

                    Return False

                End If
            End While

            'Read last byte of the file. If its value is equal to 1 it ok else pirate
            'This will serve us to detect that the guy tried to modify the original rergistration file to make it fit
            If myControl.ReadByte() = 1 Then
                myIn.Close()
                myControl.Close()

                'Read the decryted file and split the values (name, email and ProductID) separated by | in array
                Dim MyArray() As String = ReadLicenseFile(MyFileName1).Split("|")
                Val1 = MyArray(0)
                Val2 = MyArray(1)
                Val3 = MyArray(2)
                Return True
            Else
                myIn.Close()
                myControl.Close()

                'If different it is pirated

                Return False
            End If

        Catch ex As Exception
            myIn.Close()
            myControl.Close()
        End Try

    End Function

End Class
