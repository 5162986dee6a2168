' Copies every file in a source directory into a destination, overwriting existing files, and
' recurses into subdirectories when bSubFolder is True. A missing destination is created with the
' source's attributes.
Imports System.IO
Public Class CopyDir

    Public Shared Sub CopyDirectory(ByVal sourceDirName As String, ByVal destDirName As String, Optional ByVal bSubFolder As Boolean = True)

        'コピー先のディレクトリがないときは、作る
        If Not System.IO.Directory.Exists(destDirName) Then
            System.IO.Directory.CreateDirectory(destDirName)

            '属性もコピー
            System.IO.File.SetAttributes(destDirName, System.IO.File.GetAttributes(sourceDirName))

        End If

        '末尾が"\"でないときは付加する
        If destDirName(destDirName.Length - 1) <> Path.DirectorySeparatorChar Then
            ' A trailing separator is added so plain concatenation forms the child paths.
            destDirName = destDirName + Path.DirectorySeparatorChar
        End If

        'コピー元のディレクトリにあるファイルをコピー
        Dim files As String() = System.IO.Directory.GetFiles(sourceDirName)
        For Each file As String In files
            System.IO.File.Copy(file, destDirName + System.IO.Path.GetFileName(file), True)

        Next

        'コピー元のディレクトリにあるディレクトリにについて、再帰的に呼び出す
        If bSubFolder Then

            Dim dirs As String() = System.IO.Directory.GetDirectories(sourceDirName)
            For Each dir As String In dirs
                CopyDirectory(dir, destDirName + System.IO.Path.GetFileName(dir))
            Next

        End If

    End Sub
End Class
