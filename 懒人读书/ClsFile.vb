' Independent helpers for copying and deleting files, creating and deleting folders, reading and
' writing text in a named encoding, and downloading a URL to a file. No method shares state with
' another. Most catch any exception and return False, while DelFile and ReadTxt let exceptions
' reach the caller.
Imports System.IO
Imports System.Text

Public Class ClsFile

    '复制文件
    Public Function CopyFile(ByVal SourcePath As String, ByVal TargetPath As String) As Boolean
        Try
            ' True lets an existing target file be overwritten.
            System.IO.File.Copy(SourcePath, TargetPath, True)
            Return True
        Catch ex As System.Exception
            Return False
        End Try
    End Function

    '删除文件
    Public Function DelFile(ByVal Path As String) As Boolean
        System.IO.File.Delete(Path)
        Return True
    End Function


    '新建文件夹 
    Public Function AddFolder(ByVal MyDir As String) As Boolean
        Try
            My.Computer.FileSystem.CreateDirectory(MyDir)
            Return True
        Catch ex As System.Exception
            Return False
        End Try
    End Function

    '删除文件夹
    Public Function DelFolder(ByVal MyDir As String) As Boolean
        Try
            ' The trailing backslash is cut off before the COM FileSystemObject gets the path;
            ' DeleteFolder with True also removes read-only content.
            If Right(MyDir, 1) = "\" Then MyDir = Left(MyDir, Len(MyDir) - 1)
            Dim fso As Object = CreateObject("Scripting.FileSystemobject")
            fso.DeleteFolder(MyDir, True)
            fso = Nothing
            Return True
        Catch ex As System.Exception
            Return False
        End Try
    End Function


    '读TXT文档
    Public Function ReadTxt(ByVal strFilePath As String, ByVal TempENG As String) As String
        Dim sLine As String = "", sR As String = ""
        Dim sr1 As System.IO.StreamReader

        ' TempENG is an encoding name for Encoding.GetEncoding, for example "utf-8"; an unknown
        ' name throws.
        sr1 = New StreamReader(strFilePath, System.Text.Encoding.GetEncoding(TempENG))
        Do Until sr1.EndOfStream
            sLine = sr1.ReadLine
            ' Every line gets vbCrLf, the last one too: "a", "b" gives "a\r\nb\r\n". An empty
            ' file gives "".
            sR = sR + sLine + vbCrLf
        Loop
        sr1.Close()

        Return sR
    End Function

    '保存TXT文本，文本存在会删除
    Public Function SaveTxt(ByVal strFilePath As String, ByVal strText As String, ByVal TempENG As String) As Boolean
        Try
            Dim i As Int32
            Dim Astr() As String
            Dim sw As System.IO.StreamWriter
            ' Dir returns "" for a missing file, so only an existing file is deleted.
            If Dir(strFilePath) <> "" Then
                File.Delete(strFilePath)
            End If
            ' Append mode is True, but the old file was just deleted, so writing starts from an
            ' empty file.
            sw = New StreamWriter(strFilePath, True, System.Text.Encoding.GetEncoding(TempENG))
            ' Each vbCrLf-separated part becomes one line: "a\r\nb\r\n" splits into "a", "b", ""
            ' and is written as "a\r\nb\r\n\r\n".
            Astr = Split(strText, vbCrLf)
            For i = 0 To UBound(Astr)
                sw.WriteLine(Astr(i))
            Next i
            sw.Close()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    Public Function DownWebFile(ByVal Url As String, ByVal Path As String) As Boolean
        Try
            Dim myWebClient As New System.Net.WebClient
            ' DownloadFile blocks until the whole file is written to Path.
            myWebClient.DownloadFile(Url, Path)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
