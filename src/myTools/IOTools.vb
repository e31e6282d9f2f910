' File and process helpers. RunAFile starts a program with its standard output redirected and
' returns that output. AppCurrentDir gives the application folder with a trailing backslash.
' ZipFile gzips one file into another, or expands one, depending on Mode.
Imports System.IO
Imports System.IO.Compression
Namespace myTools
Public Class IOTools
    ''' <summary>
    ''' Summary:Run a file and get output
    ''' Resturn Type: StreamReader
    ''' </summary>
    ''' <param name="FileName">[String] [Required] full path file and file name</param>
    ''' <param name="Arg">[String] [Required] File Arguments</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function RunAFile(FileName As String, Arg As String) As IO.StreamReader

        Dim proc_info As New ProcessStartInfo(FileName, Arg)

        ' Redirect the output.
        proc_info.UseShellExecute = False
        ' Redirecting output requires UseShellExecute False. CreateNoWindow hides any console
        ' window.
        proc_info.RedirectStandardOutput = True
        proc_info.CreateNoWindow = True

        '    start the process
        Dim proc As New Process
        Dim output_reader As IO.StreamReader

        proc.StartInfo = proc_info
        proc.Start()

        '    get the standard output
        output_reader = proc.StandardOutput
        ' Close releases the Process object without ending the child process.
        proc.Close()

        Return output_reader

    End Function

    Public Shared Function AppCurrentDir() As String
        Dim s As String = Application.StartupPath
        ' Example: "C:\App" becomes "C:\App\", so callers can append a file name directly.
        If Not s.EndsWith("\") Then s &= "\"
        Return s
    End Function

    ''' <summary>
    ''' The target is always created or overwritten. Compress loads the whole source into memory.
    ''' Decompress streams through a fixed buffer.
    ''' </summary>
    Public Shared Sub ZipFile(filename As String, Target As String, Mode As CompressionMode)
        Dim SourceFile As System.IO.FileStream = Nothing
        Dim TargetFile As System.IO.FileStream = Nothing


        Try
            Select Case Mode
                Case CompressionMode.Compress
                    'open the source file
                    SourceFile = New FileStream(filename, FileMode.Open, FileAccess.Read, FileShare.[None])
                    'read the content

                    Dim _bytes As Byte() = New Byte(SourceFile.Length - 1) {}
                    ' A single Read returning fewer bytes than the file length is treated as an
                    ' error.
                    Dim read As Integer = SourceFile.Read(_bytes, 0, _bytes.Length)
                    SourceFile.Close()

                    If read <> _bytes.Length Then

                        Throw New MyObjects.CustomException("Can't read from file : " + filename)
                    End If

                    TargetFile = New FileStream(Target, FileMode.Create, FileAccess.Write, FileShare.[None])

                    ' leaveOpen True lets TargetFile be closed separately. The gzip stream must
                    ' close first so its trailer reaches the file.
                    Dim File_zip As New System.IO.Compression.GZipStream(TargetFile, CompressionMode.Compress, True)
                    File_zip.Write(_bytes, 0, _bytes.Length)

                    File_zip.Close()
                    TargetFile.Flush()
                    TargetFile.Close()
                Case CompressionMode.Decompress
                    SourceFile = New FileStream(filename, FileMode.Open, FileAccess.Read, FileShare.[None])
                    ' A VB upper bound of 10000 gives a buffer of 10001 bytes.
                    Dim Buff_temp As Byte() = New Byte(10000) {}

                    Dim File_Zip As New System.IO.Compression.GZipStream(SourceFile, CompressionMode.Decompress)
                    TargetFile = New FileStream(Target, FileMode.Create, FileAccess.Write, FileShare.[None])
                    While True
                        Dim read As Integer = File_Zip.Read(Buff_temp, 0, Buff_temp.Length)
                        ' A zero-byte read marks the end of the decompressed data.
                        If read = 0 Then
                            Exit While
                        End If
                        TargetFile.Write(Buff_temp, 0, read)
                    End While

                    TargetFile.Flush()
                    TargetFile.Close()

                    SourceFile.Close()

                    File_Zip.Close()
            End Select



        Catch ex As Exception
            'safely close all open file streams 
            Try
                ' Either stream may still be Nothing here; each inner Try absorbs that.
                SourceFile.Close()
            Catch ex1 As Exception
            End Try
            Try
                TargetFile.Close()
            Catch ex1 As Exception
            End Try

            ' Rethrows the same exception object to the caller, with its stack trace starting
            ' here.
            Throw ex
        End Try
    End Sub


End Class
End Namespace
