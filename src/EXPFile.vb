''' <summary>
''' Declares two ExportCustomFile.dll entry points that Form1 calls in turn: one result sizes a
''' buffer, the other fills it.
''' </summary>
Public Class EXPFile
    Declare Function NTS_GetFileSize Lib "ExportCustomFile.dll" (ByVal szIn As String, ByVal szPassword As String, ByVal szName As String, ByVal bAnsi As Integer) As Integer
    Declare Function NTS_GetFileBuf Lib "ExportCustomFile.dll" (ByVal szIn As String, ByVal szPassword As String, ByVal szName As String, ByVal pcBuffer As IntPtr, ByVal bAnsi As Integer) As Integer

End Class
