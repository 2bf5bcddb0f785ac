Imports System.IO
Imports HH_GPS.My

''' <summary>
''' Exports Form6's report through the Excel stub, whose SaveAs writes tab-separated text, so each
''' report line is split on tabs.
''' </summary>
Public Class ExportTests

    ' Logs in, opens Form6 with the list's Button2, sets where to write, exports and answers the two
    ' questions; gives back the lines of the report and what the shell stand-in was asked to open.
    Private Shared Function Export(ByVal english As Boolean, ByVal openIt As DialogResult, ByVal filter As Action(Of HH_GPS.Form6),
                                   ByRef opened As String) As String()
        Dim supplier = Ui.NewSupplier()
        Ui.AddRequest(supplier, "GP-E1", "Amy", "Quinn", "P-100", "OCA", "2026-03-10", Nothing)
        Ui.AddRequest(supplier, "GP-E2", "Bob", "Rita", "P-200", "ITO Film", "2026-05-20", "2026-05-01")
        ' The third request belongs to another supplier and must never reach the report.
        Ui.AddRequest(Ui.NewSupplier(), "GP-E3", "Amy", "Quinn", "P-100", "OCA", "2026-03-10", Nothing)
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Dim shell As New StringWriter
        Dim console = System.Console.Out
        Dim seen As New List(Of String)
        Ui.Run(Sub()
                   Ui.Login(supplier, "pw", english)
                   If english Then MyProject.Forms.Form52.Button2.PerformClick() Else MyProject.Forms.Form2.Button2.PerformClick()
                   Dim report = MyProject.Forms.Form6
                   Assert.Equal(supplier, report.Label6.Text)
                   report.TextBox9.Text = folder
                   report.TextBox10.Text = "report.xls"
                   filter(report)
                   System.Console.SetOut(shell)
                   Ui.WhenModal(Ui.Reply(seen), Ui.Reply(seen, openIt))
                   report.Button1.PerformClick()
               End Sub)
        System.Console.SetOut(console)
        Assert.Equal(2, seen.Count)
        opened = shell.ToString().Trim()
        Return File.ReadAllLines(Path.Combine(folder, "report.xls"))
    End Function

    <Fact>
    Sub ChineseReportHoldsTheSuppliersRowsAndOpensThroughTheShell()
        Dim opened As String = Nothing
        Dim lines = Export(False, DialogResult.Yes, Sub(report) report.CheckBox1.Checked = True, opened)
        ' The header plus this supplier's two requests; GP-E3 is another supplier's.
        Assert.Equal(3, lines.Length)
        Dim header = lines(0).Split(ControlChars.Tab)
        ' The 19 fields in Form3's order, plus 識別號 at index 19.
        Assert.Equal(20, header.Length)
        Assert.Equal({"GP需求單單號", "廠商編號"}, header.Take(2))
        Assert.Equal("識別號", header(19))
        Assert.StartsWith("GP-E1" & vbTab, lines(1))
        Assert.StartsWith("GP-E2" & vbTab, lines(2))
        Assert.Equal(20, lines(2).Split(ControlChars.Tab).Length)
        ' Cells 6 and 7 are the requester and the QA contact.
        Assert.Equal({"Bob", "Rita"}, lines(2).Split(ControlChars.Tab).Skip(6).Take(2))
        ' Answering Yes hands the report's path to the shell.
        Assert.EndsWith("report.xls", opened)
    End Sub

    <Fact>
    Sub EnglishReportHasEnglishHeadersAndFollowsTheFilters()
        Dim opened As String = Nothing
        Dim lines = Export(True, DialogResult.No, Sub(report) report.TextBox1.Text = "E1", opened)
        ' The header and one row, GP-E1; GP-E3 also holds "E1" but is another supplier's.
        Assert.Equal(2, lines.Length)
        Assert.StartsWith("GP request id" & vbTab & "Supplier ID" & vbTab, lines(0))
        Assert.StartsWith("GP-E1" & vbTab, lines(1))
        ' Answering No leaves the shell uncalled, so nothing reached standard output.
        Assert.Equal("", opened)
    End Sub

    <Fact>
    Sub ReportToAMissingFolderSaysSoAndNotThatItFinished()
        Dim missing = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Dim seen As New List(Of String)
        Ui.Run(Sub()
                   ' A supplier with no requests; only the folder matters here.
                   Ui.Login(Ui.NewSupplier(), "pw", english:=True)
                   MyProject.Forms.Form52.Button2.PerformClick()
                   MyProject.Forms.Form6.TextBox9.Text = missing
                   Ui.WhenModal(Ui.Reply(seen))
                   MyProject.Forms.Form6.Button1.PerformClick()
               End Sub)
        ' One message, naming the folder, and no message that the export finished.
        Assert.Equal(1, seen.Count)
        Assert.Contains(missing, seen(0))
    End Sub
End Class
