' Stand-in for Excel (Microsoft.Office.Interop.Excel): only the members that Form6 calls. A workbook
' keeps the cells that the code writes, and SaveAs writes them to the file as text, a row a line,
' cells separated by tabs.
Imports System.IO
Imports System.Text

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlFileFormat
        xlWorkbookNormal = -4143
    End Enum

    Public Enum XlSaveAsAccessMode
        xlExclusive = 3
    End Enum

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks

        ''' <summary>
        ''' Quit does nothing in this stub, unlike Excel, where it ends the Excel application.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
            Return New Workbook
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly sheet As New Worksheet

        Public ReadOnly Property Sheets(ByVal Index As Object) As Worksheet
            Get
                If Index.Equals(1) OrElse String.Equals(CStr(Index), "Sheet1", StringComparison.OrdinalIgnoreCase) Then Return sheet
                Throw New ArgumentException("No sheet " & CStr(Index))
            End Get
        End Property

        Public Sub SaveAs(ByVal Filename As Object, Optional ByVal FileFormat As Object = Nothing,
                          Optional ByVal Password As Object = Nothing, Optional ByVal WriteResPassword As Object = Nothing,
                          Optional ByVal ReadOnlyRecommended As Object = Nothing, Optional ByVal CreateBackup As Object = Nothing,
                          Optional ByVal AccessMode As Object = Nothing, Optional ByVal ConflictResolution As Object = Nothing,
                          Optional ByVal AddToMru As Object = Nothing, Optional ByVal TextCodepage As Object = Nothing,
                          Optional ByVal TextVisualLayout As Object = Nothing, Optional ByVal Local As Object = Nothing)
            ' Every argument but Filename is ignored in this stub, unlike Excel, which saves in
            ' the FileFormat given and honours the passwords and AccessMode.
            File.WriteAllText(CStr(Filename), sheet.Cells.ToText(), Encoding.UTF8)
        End Sub

        ' Form6 writes every cell before SaveAs, so there is nothing left to save on Close.
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing, Optional ByVal Filename As Object = Nothing,
                         Optional ByVal RouteWorkbook As Object = Nothing)
        End Sub
    End Class

    Public Class Worksheet
        Public ReadOnly Property Cells As New Range
    End Class

    Public Class Range
        Private ReadOnly values As New SortedDictionary(Of Integer, SortedDictionary(Of Integer, Object))

        Default Public Property Item(ByVal RowIndex As Object, ByVal ColumnIndex As Object) As Object
            Get
                Dim row As SortedDictionary(Of Integer, Object) = Nothing
                Dim value As Object = Nothing
                ' Reading a cell gives the stored value or Nothing in this stub, unlike Excel,
                ' whose Cells(row, column) gives a Range.
                If values.TryGetValue(CInt(RowIndex), row) Then row.TryGetValue(CInt(ColumnIndex), value)
                Return value
            End Get
            Set(ByVal value As Object)
                If Not values.ContainsKey(CInt(RowIndex)) Then values(CInt(RowIndex)) = New SortedDictionary(Of Integer, Object)
                values(CInt(RowIndex))(CInt(ColumnIndex)) = value
            End Set
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return Me
            End Get
        End Property

        ' Column widths mean nothing in a text file.
        Public Sub AutoFit()
        End Sub

        Friend Function ToText() As String
            Dim text As New StringBuilder
            Dim lastRow As Integer = If(values.Count = 0, 0, values.Keys.Max())
            For r = 1 To lastRow
                If values.ContainsKey(r) Then
                    Dim cells = values(r)
                    Dim line(cells.Keys.Max() - 1) As String
                    For Each c In cells
                        line(c.Key - 1) = Convert.ToString(c.Value)
                    Next
                    text.Append(String.Join(vbTab, line))
                End If
                text.Append(vbLf)
            Next
            Return text.ToString()
        End Function
    End Class
End Namespace
