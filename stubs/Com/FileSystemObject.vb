' Stand-in for the COM object Scripting.FileSystemObject, which Mono on Linux lacks. Mono's
' CreateObject finds this class by its ProgId (case is ignored). Only DeleteFolder, which
' ClsFile.DelFolder calls, is here.
<System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject")>
Public Class FileSystemObject

    ''' <summary>
    ''' Removes the folder with everything in it; read-only files go too when Force is True.
    ''' </summary>
    Public Sub DeleteFolder(ByVal FolderSpec As String, Optional ByVal Force As Boolean = False)
        If Force Then
            For Each FileName As String In IO.Directory.GetFiles(FolderSpec, "*", IO.SearchOption.AllDirectories)
                IO.File.SetAttributes(FileName, IO.FileAttributes.Normal)
            Next
        End If
        IO.Directory.Delete(FolderSpec, True)
    End Sub

End Class
