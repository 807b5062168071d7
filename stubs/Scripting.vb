' Stand-in for the Windows COM component Scripting.FileSystemObject (scrrun.dll),
' which Mono doesn't have: only the members update.vb calls, done with System.IO.
Namespace Scripting

    Public Class FileSystemObject

        Public Function FolderExists(ByVal FolderSpec As String) As Boolean
            Return IO.Directory.Exists(FolderSpec)
        End Function

        Public Sub CreateFolder(ByVal Path As String)
            IO.Directory.CreateDirectory(Path)
        End Sub

        Public Function FileExists(ByVal FileSpec As String) As Boolean
            Return IO.File.Exists(FileSpec)
        End Function

        Public Function GetFile(ByVal FilePath As String) As File
            If Not IO.File.Exists(FilePath) Then Throw New IO.FileNotFoundException("File not found", FilePath)
            Return New File(FilePath)
        End Function

        ''' <summary>
        ''' Force is ignored here; FileSystemObject uses it to decide whether read-only files are
        ''' deleted.
        ''' </summary>
        Public Sub DeleteFolder(ByVal FolderSpec As String, ByVal Force As Boolean)
            IO.Directory.Delete(FolderSpec, True)
        End Sub

    End Class

    Public Class FileSystemObjectClass
        Inherits FileSystemObject
    End Class

    Public Class File

        Private filepath As String

        Public Sub New(ByVal FilePath As String)
            Me.filepath = FilePath
        End Sub

        Public ReadOnly Property DateLastModified() As Date
            Get
                Return IO.File.GetLastWriteTime(filepath)
            End Get
        End Property

    End Class

End Namespace
