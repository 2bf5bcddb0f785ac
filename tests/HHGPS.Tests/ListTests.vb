Imports System.IO
Imports HH_GPS.My

''' <summary>
''' Checks the request lists, Form2 in Chinese and Form52 in English: columns, which rows show, the
''' search filters and the grid's context menu.
''' </summary>
Public Class ListTests

    ''' <summary>
    ''' Three requests for one supplier, GP-A3 already completed on 2026-04-15, and GP-B1 for a
    ''' second supplier that must never show.
    ''' </summary>
    Private Shared Function TwoSuppliers() As String
        Dim supplier = Ui.NewSupplier()
        Ui.AddRequest(supplier, "GP-A1", "Amy", "Quinn", "P-100", "OCA", "2026-03-10", Nothing)
        Ui.AddRequest(supplier, "GP-A2", "Bob", "Quinn", "P-200", "ITO Film", "2026-05-20", Nothing)
        Ui.AddRequest(supplier, "GP-A3", "Amy", "Rita", "P-300", "OCA", "2026-04-01", "2026-04-15")
        Ui.AddRequest(Ui.NewSupplier(), "GP-B1", "Amy", "Quinn", "P-100", "OCA", "2026-03-10", Nothing)
        Return supplier
    End Function

    <Fact>
    Sub ChineseListShowsTheSuppliersOpenRequestsUnderChineseHeaders()
        Dim supplier = TwoSuppliers()
        Ui.Run(Sub()
                   Ui.Login(supplier, "pw", english:=False)
                   Dim list = MyProject.Forms.Form2
                   Assert.Equal("GP需求單單號", list.Label1.Text)
                   Assert.Equal({"GP需求單單號", "希望完成日", "實際完成日", "開單人", "QA聯絡人", "料號", "品名", "識別號"},
                                list.DataGridView1.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.Name))
                   Dim rows = Ui.Rows(list.DataGridView1)
                   ' Two rows: GP-A3 is completed, which the default list leaves out, and GP-B1 is
                   ' another supplier's.
                   Assert.Equal(2, rows.Count)
                   Assert.StartsWith("GP-A1|", rows(0))
                   Assert.Equal(8, rows(0).Split("|"c).Length)
                   ' The middle cells follow the header order: requester, QA contact, part number,
                   ' product.
                   Assert.Contains("|Amy|Quinn|P-100|OCA|", rows(0))
                   Assert.StartsWith("GP-A2|", rows(1))
               End Sub)
    End Sub

    <Fact>
    Sub EachFilterNarrowsTheSearch()
        Dim supplier = TwoSuppliers()
        Ui.Run(Sub()
                   Ui.Login(supplier, "pw", english:=False)
                   Dim list = MyProject.Forms.Form2
                   ' Reads the request id in the first cell of each row, after every search.
                   Dim ids = Function() Ui.Rows(list.DataGridView1).Select(Function(r) r.Split("|"c)(0)).ToArray()

                   ' CheckBox1 lets completed requests in, bringing GP-A3 back.
                   list.CheckBox1.Checked = True
                   list.Button1.PerformClick()
                   Assert.Equal({"GP-A1", "GP-A2", "GP-A3"}, ids())

                   list.TextBox2.Text = "Amy"
                   list.Button1.PerformClick()
                   Assert.Equal({"GP-A1", "GP-A3"}, ids())

                   ' GP-A1 drops out: its deadline 2026-03-10 falls before the range and it has no
                   ' completion date, while GP-A3's dates fall inside it.
                   list.TextBox5.Text = "2026/03/20"
                   list.TextBox6.Text = "2026/04/30"
                   list.Button1.PerformClick()
                   Assert.Equal({"GP-A3"}, ids())

                   ' The text filters stay set between searches, so hiding completed requests
                   ' again leaves none.
                   list.CheckBox1.Checked = False
                   list.Button1.PerformClick()
                   Assert.Empty(ids())
               End Sub)
    End Sub

    <Fact>
    Sub EnglishListShowsEnglishLabelsAndHeaders()
        Dim supplier = TwoSuppliers()
        Ui.Run(Sub()
                   Ui.Login(supplier, "pw", english:=True)
                   Dim list = MyProject.Forms.Form52
                   Assert.Equal({"GP request id", "Requester", "QA Name", "ZENDARIX Part Number", "Product Name", "Deadline"},
                                {list.Label1.Text, list.Label2.Text, list.Label3.Text, list.Label4.Text, list.Label5.Text, list.Label7.Text})
                   Assert.Equal("GP request id", list.DataGridView1.Columns(0).Name)
                   ' The same two open requests as in Chinese.
                   Assert.Equal(2, list.DataGridView1.Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Sub SearchForRecipeOpensTheSearchForTheClickedRequest()
        ' Mono's Process.Start first runs the address itself as a program found on PATH (its hand-off
        ' to xdg-open is not built in Debian's Mono), so a script standing at that address records
        ' that the menu opened it.
        Dim supplier = TwoSuppliers()
        ' A fresh folder, put first on PATH below, so the address is looked up there before
        ' anywhere else.
        Dim bin = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Dim opened = Path.Combine(bin, "opened")
        ' Folders and a file named after the pieces of the address, so that this folder joined
        ' with the address names the script.
        Dim browser = Path.Combine(Directory.CreateDirectory(Path.Combine(bin, "http:", "search.msn.com")).FullName, "results.aspx?q=GP-A2")
        ' The script writes the path it was started by into the "opened" file.
        File.WriteAllText(browser, "#!/bin/sh" & vbLf & "echo ""$0"" > """ & opened & """" & vbLf)
        ' The script must be executable to be run as a program.
        Process.Start("chmod", "+x """ & browser & """").WaitForExit()
        Dim oldPath = Environment.GetEnvironmentVariable("PATH")
        ' Unix PATH entries are separated by ":".
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        Try
            Ui.Run(Sub()
                       Ui.Login(supplier, "pw", english:=False)
                       Dim grid = MyProject.Forms.Form2.DataGridView1
                       ' Row 1 is GP-A2, the second open request; the press lands 5 pixels inside
                       ' its first cell.
                       Dim cell = grid.GetCellDisplayRectangle(0, 1, False)
                       Ui.Raise(grid, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, cell.X + 5, cell.Y + 5, 0))
                       ' The menu hangs on the first column.
                       Dim menu = grid.Columns(0).ContextMenuStrip
                       Assert.Equal("Search for recipe", menu.Items(0).Text)
                       menu.Items(0).PerformClick()
                   End Sub)
            ' Process.Start does not wait for the script, so this polls up to 50 times at 100 ms,
            ' five seconds in all.
            For i = 1 To 50
                If File.Exists(opened) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            ' The address's query is the right-clicked row's request id.
            Assert.EndsWith("/http://search.msn.com/results.aspx?q=GP-A2", File.ReadAllText(opened).Trim())
        Finally
            ' PATH is restored even when the test fails.
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
    End Sub
End Class
