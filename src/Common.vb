''' <summary>
''' Cross-form state: the login's language code, "C" or "E", and five upload slots, each a path and
''' a result that stays -1 until an upload finishes with 0.
''' </summary>
Module Common
    Public gLanguageType As String = ""
    Public gULCmpdestPath As String = ""
    Public gULCmpdestPath2 As String = ""
    Public gULCmpdestPath3 As String = ""
    Public gULCmpdestPath4 As String = ""
    Public gULCmpdestPath5 As String = ""
    Public gULCmpResult As Integer = -1
    Public gULCmpResult2 As Integer = -1
    Public gULCmpResult3 As Integer = -1
    Public gULCmpResult4 As Integer = -1
    Public gULCmpResult5 As Integer = -1
End Module
