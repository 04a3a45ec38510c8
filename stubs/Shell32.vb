' Stand-in for the Windows shell's automation types (Shell32, "Microsoft Shell Controls And Automation"),
' which updater.unZip calls. There is no COM here, so this file is compiled into the program.
' Only the members the program calls are here. CopyHere of a zip file's Items unpacks the zip into the
' folder, through System.IO.Compression.

Namespace Shell32

    Public Class Shell
        Public Function [NameSpace](ByVal vDir As Object) As Folder
            Return New Folder(CStr(vDir))
        End Function
    End Class

    Public Class Folder
        Private ReadOnly folderPath As String

        Friend Sub New(ByVal folderPath As String)
            Me.folderPath = folderPath
        End Sub

        Public ReadOnly Property Items() As FolderItems
            Get
                Return New FolderItems(folderPath)
            End Get
        End Property

        ' vOptions are the shell's copy flags (4: no progress dialog); there is no dialog here.
        Public Sub CopyHere(ByVal vItem As Object, Optional ByVal vOptions As Object = Nothing)
            ZipFile.ExtractToDirectory(CType(vItem, FolderItems).zipPath, folderPath)
        End Sub
    End Class

    Public Class FolderItems
        Friend ReadOnly zipPath As String

        Friend Sub New(ByVal zipPath As String)
            Me.zipPath = zipPath
        End Sub
    End Class

End Namespace
