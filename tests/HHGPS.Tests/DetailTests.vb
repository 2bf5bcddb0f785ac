Imports System.IO
Imports HH_GPS.My

''' <summary>
''' Opens the request detail from the list's grid, in both languages, and drives its upload buttons
''' against the test database and the FTP server's folder.
''' </summary>
Public Class DetailTests

    ' Double-clicks the row of the list's grid whose request id is given, as the user does.
    Private Shared Sub DoubleClick(ByVal grid As DataGridView, ByVal requestId As String)
        Dim row = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = requestId)
        ' Selected as well, so the grid's selection matches the clicked row, as after a real
        ' click.
        row.Selected = True
        ' Ui.Raise calls the grid's protected OnCellDoubleClick, which raises CellDoubleClick with
        ' column 0 and that row's index.
        Ui.Raise(grid, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, row.Index))
    End Sub

    Private Shared Function Detail(ByVal form As HH_GPS.Form3) As Dictionary(Of String, String)
        ' Maps each caption in column 0 to its value in column 1; ToDictionary throws on a
        ' repeated caption, so the captions must be unique.
        Return form.DataGridView1.Rows.Cast(Of DataGridViewRow)().ToDictionary(Function(r) CStr(r.Cells(0).Value), Function(r) CStr(r.Cells(1).Value))
    End Function

    <Fact>
    Sub DoubleClickShowsTheRequestInChineseOrEnglish()
        ' A fresh supplier, so the list holds only these two requests.
        Dim supplier = Ui.NewSupplier()
        Ui.AddRequest(supplier, "GP-D1", "Amy", "Quinn", "P-100", "OCA", "2026-03-10", Nothing)
        Ui.AddRequest(supplier, "GP-D2", "Bob", "Rita", "P-200", "ITO Film", "2026-05-20", Nothing)
        Ui.Run(Sub()
                   Ui.Login(supplier, "pw", english:=False)
                   DoubleClick(MyProject.Forms.Form2.DataGridView1, "GP-D2")
                   Dim chinese = Detail(MyProject.Forms.Form3)
                   Assert.True(MyProject.Forms.Form3.Visible)
                   ' One row for each of the 19 captions; the memo is the fixed 'memo' that
                   ' AddRequest writes.
                   Assert.Equal(19, chinese.Count)
                   Assert.Equal("GP-D2", chinese("GP需求單單號"))
                   Assert.Equal(supplier, chinese("廠商編號"))
                   Assert.Equal("Bob", chinese("開單人"))
                   Assert.Equal("memo", chinese("備註"))

                   ' The English button opens Form52, and double-clicking its grid shows the
                   ' detail as Form53.
                   Ui.Login(supplier, "pw", english:=True)
                   DoubleClick(MyProject.Forms.Form52.DataGridView1, "GP-D1")
                   Dim english = Detail(MyProject.Forms.Form53)
                   Assert.Equal("GP-D1", english("GP request id"))
                   Assert.Equal("P-100", english("Part number"))
                   ' Button2 is upload slot 2, captioned by the MSDS date.
                   Assert.Equal("Upload: MSDS date", MyProject.Forms.Form53.Button2.Text)
               End Sub)
    End Sub

    ' The FTP server's folder, which the README's commands make beside the checkout's db/ folder.
    Private Shared Function FtpFolder() As String
        Dim dir = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' Climbs from the test binary's folder to the first parent holding db/; with none, dir
        ' becomes Nothing and FullName throws.
        While Not Directory.Exists(Path.Combine(dir.FullName, "db"))
            dir = dir.Parent
        End While
        Return Path.Combine(dir.FullName, "ftp", "ftpuser", "GPS")
    End Function

    ' Opens the detail of a new request and presses its third upload button; Form4 gets the handlers.
    Private Shared Function UploadFromDetail(ByVal ParamArray handlers() As Action(Of Form)) As HH_GPS.Form3
        Dim supplier = Ui.NewSupplier()
        Ui.AddRequest(supplier, "GP-U1", "Amy", "Quinn", "P-100", "OCA", "2026-03-10", Nothing)
        Ui.Login(supplier, "pw", english:=False)
        DoubleClick(MyProject.Forms.Form2.DataGridView1, "GP-U1")
        Dim detail = MyProject.Forms.Form3
        ' Queued before the click, as PerformClick does not return until Form4's ShowDialog ends;
        ' the timer ticks inside that modal loop.
        Ui.WhenModal(handlers)
        detail.Button3.PerformClick()
        Return detail
    End Function

    ' An empty file is sent as well.
    <Theory>
    <InlineData(5001)>
    <InlineData(0)>
    Sub UploadSendsTheFileAndHandsBackThePath(ByVal size As Integer)
        Dim source = Path.GetTempFileName()
        ' The upper bound is size - 1: 5001 gives indices 0 to 5000, and 0 gives an empty array,
        ' so an empty file.
        Dim content(size - 1) As Byte
        ' Seed 7 makes the bytes the same on each run; Call is needed because a statement cannot
        ' begin with New.
        Call New Random(7).NextBytes(content)
        File.WriteAllBytes(source, content)
        ' A fresh name, so the file in the shared FTP folder is this run's own.
        Dim name = Guid.NewGuid().ToString("N") & ".pdf"
        Dim seen As New List(Of String)
        Ui.Run(Sub()
                   Dim detail = UploadFromDetail(Sub(upload)
                                                     Dim f = CType(upload, HH_GPS.Form4)
                                                     Assert.Equal(3, f.ULCmpBtId)
                                                     f.TextBox1.Text = source
                                                     f.TextBox2.Text = name
                                                     f.Button2.PerformClick()
                                                 End Sub, Ui.Reply(seen))
                   Assert.Equal({"己上傳完成,按確定鍵回上一畫面"}, seen)
                   Assert.Equal(0, HH_GPS.Common.gULCmpResult3)
                   Assert.Equal(source, detail.Label3.Text)
               End Sub)
        ' Read after Ui.Run returns: the server's copy must match byte for byte, the empty file
        ' included.
        Assert.Equal(content, File.ReadAllBytes(Path.Combine(FtpFolder(), name)))
    End Sub

    <Fact>
    Sub UploadWithoutASourceFileSaysSoAndSendsNothing()
        Dim name = Guid.NewGuid().ToString("N") & ".pdf"
        Dim seen As New List(Of String)
        Ui.Run(Sub()
                   Dim detail = UploadFromDetail(Sub(upload)
                                                     Dim f = CType(upload, HH_GPS.Form4)
                                                     f.TextBox2.Text = name
                                                     ' TextBox1 is empty, so Form4 refuses; its message
                                                     ' box is the next modal window, and the outer
                                                     ' Ui.Reply answers it.
                                                     f.Button2.PerformClick()
                                                     Assert.True(f.Button2.Enabled)
                                                     ' A file that isn't there.
                                                     f.TextBox1.Text = Path.Combine(Path.GetTempPath(), name)
                                                     ' A new queue, since the outer one is spent after
                                                     ' the first message box.
                                                     Ui.WhenModal(Ui.Reply(seen))
                                                     f.Button2.PerformClick()
                                                     ' The button stays enabled after each refusal, so
                                                     ' the user can try again.
                                                     Assert.True(f.Button2.Enabled)
                                                     f.Close()
                                                 End Sub, Ui.Reply(seen))
                   Assert.Equal(2, seen.Count)
                   Assert.Equal("來源路徑及檔名為空白", seen(0))
                   Assert.Contains(name, seen(1))
                   ' No upload finished, so slot 3 keeps -1 and Form3 leaves Label3 as it was.
                   Assert.Equal(-1, HH_GPS.Common.gULCmpResult3)
                   Assert.Equal("", detail.Label3.Text)
               End Sub)
        Assert.False(File.Exists(Path.Combine(FtpFolder(), name)))
    End Sub
End Class
