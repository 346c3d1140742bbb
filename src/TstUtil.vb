' Declares a native DSTSPDFSig_C.dll function taking five strings, the last four marshalled as
' wide strings, returning an integer.
Imports System.Runtime.InteropServices
Public Class TstUtil
    Declare Function DSTSPdfSigVerifyF Lib "DSTSPDFSig_C.dll" (ByVal pram1 As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal pram2 As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal pram3 As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal pram4 As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal pram5 As String) As Integer
End Class
