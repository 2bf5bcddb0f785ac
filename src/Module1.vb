''' <summary>
''' Cross-form strings: the logged-in supplier's id and the 識別碼 that Form3 loads.
''' </summary>
Module Module1
    Public gSupplierID As String = ""
    Public gDbId As String = ""
End Module
