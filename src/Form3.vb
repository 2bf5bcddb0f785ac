Imports MySql.Data.MySqlClient

''' <summary>
''' Shows one request as caption and value rows in DataGridView1 and offers five uploads through
''' Form4, each reporting back through its own slot of the globals in Common.
''' </summary>
Public Class Form3
    ' The request's fields in the order of the Select below, under Form6's report captions.
    Private captionsC() As String = {"GP需求單單號", "廠商編號", "廠商名稱", "廠商聯絡人", "品名", "料號", "開單人", "QA聯絡人", "簽核狀況", "開單日",
        "希望完成日", "最早測試日", "MSDS日期", "環管表日期", "調查表日期", "保證函日期", "QA簽核日期", "實際完成日", "備註"}
    ''' <summary>
    ''' Kept index for index with captionsC and with the 19 columns of the Select in Load, which
    ''' pairs caption n with column n; a field added in one place needs the other two.
    ''' </summary>
    Private captionsE() As String = {"GP request id", "Supplier ID", "Supplier Name", "Supplier contact person", "Product name", "Part number", "Requester", "QA contact person", "Audit status", "Request date",
        "Deadline", "Earlist test date", "MSDS date", "Env date", "REACH date", "Certificate date", "QA audit date", "Actual cmplt date", "Memo"}

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim captions() As String = captionsC
        Me.Text = "GP需求單"
        If gLanguageType = "E" Then
            captions = captionsE
            Me.Text = "GP request"
        End If
        ' Buttons 1 to 5 upload the documents dated in `22`, `26`, `30`, `34` and `38`.
        Dim uploadButtons() As Button = {Button1, Button2, Button3, Button4, Button5}
        For n = 0 To 4
            ' Captions 11 to 15 are the five document dates, so Button2 (n = 1) gets captions(12),
            ' "Upload: MSDS date" in English.
            uploadButtons(n).Text = IIf(gLanguageType = "E", "Upload: ", "上傳: ") & captions(11 + n)
        Next

        Dim conn As New MySqlConnection()
        conn.ConnectionString = ConfigurationManager.ConnectionStrings("gps").ConnectionString
        Try
            conn.Open()
            Dim cmd As New MySqlCommand("Select `1`,`102`,`2`,`12`,`101`,`18`,`10`,`15`,`103`,`5`,`8`,`22`,`26`,`30`,`34`,`38`,`16`,`7`,`14` From gpsrequestform Where 識別碼 = @id", conn)
            cmd.Parameters.AddWithValue("@id", gDbId)
            Dim reader As MySqlDataReader = cmd.ExecuteReader()
            ' No row with that 識別碼 leaves the grid empty.
            If reader.Read() Then
                For n = 0 To captions.Length - 1
                    ' A NULL column shows as an empty cell, as DBNull.ToString gives an empty
                    ' string.
                    DataGridView1.Rows.Add(captions(n), reader(n).ToString)
                Next
            End If
            reader.Close()
        Catch ex As MySqlException
            MessageBox.Show("Cannot connect to database: " + ex.Message)
        Finally
            conn.Dispose()
        End Try
    End Sub

    Private Sub UploadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click
        ' IndexOf gives 0 to 4, so n runs 1 to 5 and is the slot number Form4 receives: Button3
        ' gives 3.
        Dim n As Integer = Array.IndexOf(New Button() {Button1, Button2, Button3, Button4, Button5}, sender) + 1
        Using upload As New Form4
            upload.ULCmpBtId = n
            upload.ShowDialog(Me)
        End Using
        ' Read only after ShowDialog returns, since Form4 sets the slot's globals while it is
        ' modal; a result of 0 shows that slot's path under its button, and anything else leaves
        ' the label as it was.
        Dim results() As Integer = {gULCmpResult, gULCmpResult2, gULCmpResult3, gULCmpResult4, gULCmpResult5}
        Dim paths() As String = {gULCmpdestPath, gULCmpdestPath2, gULCmpdestPath3, gULCmpdestPath4, gULCmpdestPath5}
        Dim pathLabels() As Label = {Label1, Label2, Label3, Label4, Label5}
        If results(n - 1) = 0 Then pathLabels(n - 1).Text = paths(n - 1)
    End Sub
End Class
