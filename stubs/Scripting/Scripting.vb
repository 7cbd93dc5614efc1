' Stand-in for the COM library "Microsoft Scripting Runtime" (scrrun.dll), which Mono has not got.
' Only the members CDMS calls, done on System.IO.
Namespace Scripting

    Public Class FileSystemObject

        Public Function FileExists(ByVal FileSpec As String) As Boolean
            Return System.IO.File.Exists(FileSpec.Replace("\"c, "/"c)) ' Windows paths, as scrrun.dll reads them
        End Function

        Public Function FolderExists(ByVal FolderSpec As String) As Boolean
            Return System.IO.Directory.Exists(FolderSpec)
        End Function

        Public Sub CopyFile(ByVal Source As String, ByVal Destination As String, Optional ByVal OverWriteFiles As Boolean = True)
            System.IO.File.Copy(Source, Destination, OverWriteFiles)
        End Sub

    End Class

    ' The COM co-class; assignable to FileSystemObject as in the interop assembly.
    Public Class FileSystemObjectClass
        Inherits FileSystemObject
    End Class

End Namespace
