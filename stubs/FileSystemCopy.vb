'Stand-in for one member of the Visual Basic runtime: My.Computer.FileSystem.CopyFile(source, destination,
'UIOption, UICancelOption). Mono's runs CopyDirectory and throws "Could not find directory", so this one copies
'the file itself. DeleteFile is handed on to the runtime unchanged.
Imports Microsoft.VisualBasic.FileIO

Namespace My

    Partial Friend Class MyComputer

        Public Shadows ReadOnly Property FileSystem As New FileSystemCopy

    End Class

    Friend NotInheritable Class FileSystemCopy

        Public Sub CopyFile(ByVal sourceFileName As String, ByVal destinationFileName As String,
                            ByVal showUI As UIOption, ByVal onUserCancel As UICancelOption)
            IO.File.Copy(sourceFileName, destinationFileName)
        End Sub

        Public Sub DeleteFile(ByVal file As String, ByVal showUI As UIOption, ByVal recycle As RecycleOption,
                              ByVal onUserCancel As UICancelOption)
            Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(file, showUI, recycle, onUserCancel)
        End Sub

    End Class

End Namespace
