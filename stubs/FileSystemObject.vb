' Stand-in for the Windows Scripting Runtime's FileSystemObject, a COM class that this machine
' lacks. CreateObject("Scripting.FileSystemObject") makes it through its ProgId. It holds only
' what SchFile calls late-bound: GetFolder, and a folder's SubFolders and Name, read from the
' file system, with backslashes read as path separators.
<System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject")>
Public Class FileSystemObject

    Public Function GetFolder(ByVal folderPath As String) As Folder
        Dim directory As New IO.DirectoryInfo(folderPath.Replace("\"c, IO.Path.DirectorySeparatorChar))
        If Not directory.Exists Then Throw New IO.DirectoryNotFoundException(folderPath)
        Return New Folder(directory)
    End Function

    Public Class Folder
        Private ReadOnly directory As IO.DirectoryInfo

        Friend Sub New(ByVal directory As IO.DirectoryInfo)
            Me.directory = directory
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return directory.Name
            End Get
        End Property

        Public ReadOnly Property SubFolders As IEnumerable(Of Folder)
            Get
                Return directory.GetDirectories().Select(Function(d) New Folder(d)).ToList()
            End Get
        End Property
    End Class

End Class
