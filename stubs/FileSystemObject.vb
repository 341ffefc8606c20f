' Stand-in for Scripting.FileSystemObject, the Windows scripting runtime's file object, which is
' not here. It has only the members Data_Open calls and really reads the file, in Shift_JIS as
' Data_Seve writes it.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

<ProgId("Scripting.FileSystemObject")>
Public Class FileSystemObject

    Public Function OpenTextFile(ByVal FileName As String) As TextStream
        Return New TextStream(New StreamReader(FileName, Encoding.GetEncoding("Shift_JIS")))
    End Function

End Class

Public Class TextStream

    Private ReadOnly Reader As StreamReader

    Friend Sub New(ByVal Reader As StreamReader)
        Me.Reader = Reader
    End Sub

    Public ReadOnly Property AtEndOfStream As Boolean
        Get
            Return Reader.Peek() < 0
        End Get
    End Property

    Public Function ReadLine() As String
        Return Reader.ReadLine()
    End Function

    Public Sub Close()
        Reader.Close()
    End Sub

End Class
