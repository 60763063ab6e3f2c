' Stands in for the COM class Scripting.FileSystemObject (Windows Script Runtime), which doesn't exist
' here: CreateObject("Scripting.FileSystemObject") makes this class through its ProgId. Only CopyFile,
' the one member the program calls (database backup), over System.IO.File.Copy; a missing file or
' folder raises the same error numbers (53, 76) through Err.
Namespace Global.Scripting

    <System.Runtime.InteropServices.ComVisible(True)>
    <System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject

        Public Sub CopyFile(ByVal Source As String, ByVal Destination As String, Optional ByVal OverWriteFiles As Boolean = True)
            System.IO.File.Copy(Source, Destination, OverWriteFiles)
        End Sub

    End Class

End Namespace
