' Stand-in for one member of Mono's Microsoft.VisualBasic that fails here: in Mono 6.8,
' My.Computer.FileSystem.DeleteFile(file, showUI, recycle) deletes a folder of that name instead of the
' file, so the file stays. Microsoft.VisualBasic.FileIO.FileSystem, which My.Computer.FileSystem
' stands for, deletes it; every other member is that class's own.
Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem As New MonoFileSystem
    End Class

    Friend Class MonoFileSystem
        Inherits Microsoft.VisualBasic.FileIO.FileSystem
    End Class
End Namespace
