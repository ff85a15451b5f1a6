' Carries read errors for data files and records them on the file object being read. The
' constructors taking a QUASATOR_File_IO call FileError before the exception is thrown; it builds
' a message from the file's position, stores it in the shared ThrowMsg, sets the file's ErrorFound
' and ErrorMsg, and passes it to ShowErrorMsg when the shared ShowError flag is on.
Imports System.IO

Public Class ReadData_Exception
    Inherits System.Exception

    ''' <summary>
    ''' Overwritten by every FileError call, so it holds only the latest message.
    ''' </summary>
    Public Shared ThrowMsg As String = ""
    Public Shared Error_FN As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\ErrorFile.txt"
    Public Shared ShowError As Boolean = False

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByRef Message As String)
        MyBase.New(Message)
    End Sub

    Public Sub New(ByRef Message As String, ByRef ex As Exception)
        ' The inner message is folded into this exception's text and also kept as InnerException.
        MyBase.New(Message & vbCrLf & ex.Message, ex)
    End Sub

    Public Sub New(ByRef datafile As QUASATOR_File_IO, ByRef Message As String, ByRef ex As Exception)
        ' Message alone becomes this exception's text; the inner exception's text goes only into
        ' ThrowMsg and ErrorMsg.
        MyBase.New(Message, ex)
        Call FileError(datafile, Message, ex)
    End Sub

    Public Sub New(ByRef datafile As QUASATOR_File_IO, ByRef Message As String)
        MyBase.New(Message)
        Call FileError(datafile, Message)
    End Sub

    Public Shared Sub FileError(ByRef datafile As QUASATOR_File_IO, ByVal title As String, ByRef ex As Exception)
        ThrowMsg = title & vbCrLf
        ThrowMsg = ThrowMsg & "   at Line: " & datafile.LineNum & " of File: " & datafile.Filename & vbCrLf
        If (datafile.EOF) Then
            ThrowMsg = ThrowMsg & "** EOF **"
        Else
            ThrowMsg = ThrowMsg & datafile.iLine
        End If
        ThrowMsg = ThrowMsg & vbCrLf & "Error: " & ex.Message
        datafile.ErrorFound = True
        datafile.ErrorMsg = String.Copy(ThrowMsg)
        If ShowError Then Call ShowErrorMsg(ThrowMsg)
    End Sub

    Public Shared Sub FileError(ByRef datafile As QUASATOR_File_IO, ByVal title As String)
        ThrowMsg = title & vbCrLf
        ThrowMsg = ThrowMsg & "   at Line: " & datafile.LineNum & " of File: " & datafile.Filename & vbCrLf
        If (datafile.EOF) Then
            ThrowMsg = ThrowMsg & "** EOF **"
        Else
            ThrowMsg = ThrowMsg & datafile.iLine
        End If
        datafile.ErrorFound = True
        datafile.ErrorMsg = String.Copy(ThrowMsg)
        If ShowError Then Call ShowErrorMsg(ThrowMsg)
    End Sub

    Public Shared Sub ShowErrorMsg(ByRef Title As String)
        Console.WriteLine(Title)
        MessageBox.Show(Title, "Read Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Try
            ' Opened in append mode, so entries accumulate; a logging failure is written to the
            ' console and never thrown.
            Dim F As New StreamWriter(Error_FN, True)
            F.WriteLine(Title)
            F.WriteLine()
            F.Close()
        Catch ex As Exception
            ' Let the user know what went wrong.
            Console.WriteLine("Write Error Log problem")
            Console.WriteLine(ex.Message)
        End Try
    End Sub

End Class
