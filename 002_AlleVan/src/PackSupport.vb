Option Strict Off
Option Explicit On

''' <summary>
''' The packing module as the loadings hub uses it: the names it prints on a report.
''' </summary>
Public Class PackSupport

    ''' <summary>
    ''' Splits the full name of a case file into its folder (strPath) and its file name (strName),
    ''' which the report prints on its file line.
    ''' </summary>
    Public Sub GetName(ByVal strFile As String, ByRef strPath As String, ByRef strName As String)
        Dim intSlash As Integer = Math.Max(InStrRev(strFile, "\"), InStrRev(strFile, "/"))
        strPath = Left(strFile, Math.Max(intSlash - 1, 0))
        strName = Mid(strFile & "", intSlash + 1)
    End Sub

End Class
