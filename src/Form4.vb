Imports System.Threading
Imports System.IO
Imports System.Net

Public Class Form4
    Public ULCmpdestPath As String = ""
    Public ULCmpResult As Integer = -1
    ''' <summary>
    ''' Chooses which of the five global path/result pairs this form resets on Load and fills after
    ''' a successful upload; the caller must set it before the form loads, and any value outside 1
    ''' to 5 leaves every pair untouched.
    ''' </summary>
    Public ULCmpBtId As Integer = 0
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ofd As New OpenFileDialog()
        Dim strFileName As String
        ofd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        If ofd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            strFileName = ofd.FileName
            TextBox1.Text = strFileName
            ' The text after the last backslash becomes the remote file name used by Button2, so
            ' "C:\docs\a.txt" gives "a.txt".
            TextBox2.Text = (Mid(Trim(strFileName), InStrRev(Trim(strFileName), "\") + 1))
        End If
        ' Runs even when the dialog is cancelled, so the size shown follows whatever path is
        ' already in TextBox1.
        If TextBox1.Text <> "" AndAlso File.Exists(Trim(TextBox1.Text)) Then
            Dim fileData() As Byte = File.ReadAllBytes(Trim(TextBox1.Text))
            ' Whole kilobytes, truncated: a 2500-byte file shows "2 K".
            Label6.Text = Int(fileData.Length / 1024) & " K"
        End If
    End Sub

    ''' <summary>
    ''' Fires once: it copies the folder picker's path into TextBox1 and then stops itself.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TextBox1.Text = FolderBrowserDialog1.SelectedPath
        Timer1.Stop()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Button2.Enabled = False
        ' The remote address is the FtpFolder setting joined directly to the trimmed TextBox2
        ' name, with no separator added between them.
        Dim ft As FtpWebRequest = WebRequest.Create(ConfigurationManager.AppSettings("FtpFolder") & Trim(TextBox2.Text))
        ft.Credentials = New NetworkCredential(ConfigurationManager.AppSettings("FtpUser"), ConfigurationManager.AppSettings("FtpPassword"))
        ft.Method = WebRequestMethods.Ftp.UploadFile
        Dim pct As Integer
        Dim readlen As Integer

        ' Only an empty path is checked here; a path to a missing file throws inside the Try
        ' below.
        If TextBox1.Text = "" Then
            If gLanguageType = "E" Then
                MsgBox("Source file is empty")
            Else
                MsgBox("來源路徑及檔名為空白")
            End If
            Button2.Enabled = True
            Exit Sub
        End If

        Try
            ' The whole file is loaded into memory before the request stream is opened.
            Dim buf() As Byte = File.ReadAllBytes(Trim(TextBox1.Text))
            Dim rs As Stream = ft.GetRequestStream()
            Dim i As Integer
            If gLanguageType = "E" Then
                Label4.Text = "Uploading"
            Else
                Label4.Text = "上傳中"
            End If


            ' Sends 1024-byte chunks: a 2500-byte file writes 1024, 1024 and 452 bytes at i = 0,
            ' 1024 and 2048. When the length is an exact multiple of 1024, the last pass has
            ' readlen 0 and writes nothing; an empty file makes a single pass that writes nothing.
            For i = 0 To buf.Length Step 1024
                ' Progress is taken before the chunk is written, and Math.Max avoids division by
                ' zero on empty files; with 2500 bytes and a maximum of 100 it shows 0, 41 and 82,
                ' and 100 appears only after the loop.
                ProgressBar1.Value = CType(i / Math.Max(buf.Length, 1) * ProgressBar1.Maximum, Integer)
                readlen = buf.Length - i
                If readlen > 1024 Then readlen = 1024
                If readlen > 0 Then rs.Write(buf, i, readlen)
                pct = CType(i / Math.Max(buf.Length, 1) * ProgressBar1.Maximum, Integer)
                Label4.Text = Format(pct, "###") & " %"
                ' Lets the form repaint during the blocking upload; Button2 was disabled above so
                ' the click cannot start a second upload meanwhile.
                Application.DoEvents()
            Next
            ' Closing the stream ends the data sent before the server's reply is requested.
            rs.Close()
            rs.Dispose()
            ' The server's reply to the finished upload; a refusal throws here, before success is noted.
            ft.GetResponse().Close()
            ' Stores the local source path, not the remote name, and sets the result to 0; a slot
            ' still at -1 after the form closes means no upload succeeded.
            Select Case ULCmpBtId
                Case 1
                    gULCmpdestPath = Trim(TextBox1.Text)
                    gULCmpResult = 0
                Case 2
                    gULCmpdestPath2 = Trim(TextBox1.Text)
                    gULCmpResult2 = 0
                Case 3
                    gULCmpdestPath3 = Trim(TextBox1.Text)
                    gULCmpResult3 = 0
                Case 4
                    gULCmpdestPath4 = Trim(TextBox1.Text)
                    gULCmpResult4 = 0
                Case 5
                    gULCmpdestPath5 = Trim(TextBox1.Text)
                    gULCmpResult5 = 0
            End Select
        Catch ex As Exception
            ' A missing file, or a connection or upload that fails: the connection is closed, and the
            ' button can be pressed again.
            ft.Abort()
            MsgBox(ex.Message)
            Button2.Enabled = True
            Exit Sub
        End Try
        Label4.Text = Format(100, "###") & " %"
        If gLanguageType = "E" Then
            MsgBox("Upload finished. Press OK to return")
        Else
            MsgBox("己上傳完成,按確定鍵回上一畫面")
        End If

        ' The form closes only after a successful upload; on failure it stays open for another
        ' try.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ProgressBar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgressBar1.Click

    End Sub
    ''' <summary>
    ''' Each pass sleeps 10 ms and pumps messages; for seconds = 2 the loop runs 21 passes, about
    ''' 210 ms of sleep.
    ''' </summary>
    Private Sub wait(ByVal seconds As Single)
        Dim j As Integer
        For j = 0 To CType(seconds * 10, Integer)
            Thread.Sleep(10)
            Application.DoEvents()
        Next
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click

    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click

    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    ''' <summary>
    ''' Labels are replaced only for English; otherwise the text set at design time stays.
    ''' </summary>
    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If gLanguageType = "E" Then
            Label1.Text = "File path and name"
            Label2.Text = "File name"
            Label3.Text = "Upload status"
            Label4.Text = "NA"
            Label5.Text = "File size"
            Button2.Text = "Upload File"
        End If
        ' Clears the chosen slot to "" and -1, so a result left over from an earlier upload cannot
        ' be taken for this one.
        Select Case ULCmpBtId
            Case 1
                gULCmpdestPath = ""
                gULCmpResult = -1
            Case 2
                gULCmpdestPath2 = ""
                gULCmpResult2 = -1
            Case 3
                gULCmpdestPath3 = ""
                gULCmpResult3 = -1
            Case 4
                gULCmpdestPath4 = ""
                gULCmpResult4 = -1
            Case 5
                gULCmpdestPath5 = ""
                gULCmpResult5 = -1
        End Select
    End Sub
End Class
