Imports MySql.Data.MySqlClient

Imports System.Text

Public Class Form2
    ''' <summary>
    ''' Created in Form2_Load from the "HH_GPS.Form2" resources of this assembly.
    ''' InitializeDataGridView also reads from it, so it must be assigned before that call.
    ''' </summary>
    Dim res As Resources.ResourceManager


    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GetString without a culture argument looks up the thread's CurrentUICulture at the
        ' moment of each call. The culture switch below therefore still decides which language the
        ' label and header strings come from, even though the manager is created first.
        res = New Resources.ResourceManager("HH_GPS.Form2", Me.GetType().Assembly)


        initCombo()

        ' Only "C" (zh-TW) and "E" (en-US) change the culture. Any other Label13 text leaves the
        ' thread's culture as it was. Both CurrentCulture and CurrentUICulture are set on the UI
        ' thread, so later formatting in this form follows the same choice.
        Select Case Label13.Text

            Case "C"
                System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("zh-TW")
                System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("zh-TW")
            Case "E"
                System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
                System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")

        End Select
        Label1.Text = res.GetString("Label1.Text")
        Label2.Text = res.GetString("Label2.Text")
        Label3.Text = res.GetString("Label3.Text")
        Label4.Text = res.GetString("Label4.Text")
        Label5.Text = res.GetString("Label5.Text")


        ' The grid must have its eight columns before button1_Click runs. The query adds rows of
        ' exactly eight values, so a grid without columns would fail on Rows.Add.
        Call InitializeDataGridView()
        Call InitializeContextMenu()
        ' Runs the search once on load with whatever filters the controls hold at that moment. The
        ' grid is therefore filled before the user presses Button1.
        Call button1_Click(Nothing, Nothing)
    End Sub


    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click

    End Sub
    ''' <summary>
    ''' Each Insert targets the index equal to the current item count, so the 60 entries end up in
    ''' the listed order (indices 0 to 59). The strings are fixed and are not taken from the
    ''' resource manager.
    ''' </summary>
    Private Sub initCombo()

        ComboBox1.Items.Insert(0, "ACF")
        ComboBox1.Items.Insert(1, "AGF")
        ComboBox1.Items.Insert(2, "AlNd(鋁釹靶)")
        ComboBox1.Items.Insert(3, "APF")
        ComboBox1.Items.Insert(4, "AS")
        ComboBox1.Items.Insert(5, "AS Coating")
        ComboBox1.Items.Insert(6, "ASF防爆膜")
        ComboBox1.Items.Insert(7, "ASF-裁切加工廠")
        ComboBox1.Items.Insert(8, "AS防爆膜")
        ComboBox1.Items.Insert(9, "AS液")
        ComboBox1.Items.Insert(10, "BLM")
        ComboBox1.Items.Insert(11, "DCT、Gasket、Cell tape")
        ComboBox1.Items.Insert(12, "EMI Film")
        ComboBox1.Items.Insert(13, "EPE緩衝材(崑山)")
        ComboBox1.Items.Insert(14, "EPP Box_鳴星 大版包裝")
        ComboBox1.Items.Insert(15, "FPC/FPCa")
        ComboBox1.Items.Insert(16, "Glass")
        ComboBox1.Items.Insert(17, "IC")
        ComboBox1.Items.Insert(18, "INK")
        ComboBox1.Items.Insert(19, "ITO Film")
        ComboBox1.Items.Insert(20, "ITO靶")
        ComboBox1.Items.Insert(21, "label")
        ComboBox1.Items.Insert(22, "LABEL、碳帶")
        ComboBox1.Items.Insert(23, "LCD")
        ComboBox1.Items.Insert(24, "LCM")
        ComboBox1.Items.Insert(25, "MoNb 靶")
        ComboBox1.Items.Insert(26, "OCA")
        ComboBox1.Items.Insert(27, "OCR")
        ComboBox1.Items.Insert(28, "OC光阻")
        ComboBox1.Items.Insert(29, "OC負型光阻")
        ComboBox1.Items.Insert(30, "PCBa")
        ComboBox1.Items.Insert(31, "PET托盤")
        ComboBox1.Items.Insert(32, "pull tpae")
        ComboBox1.Items.Insert(33, "PU保護膜")
        ComboBox1.Items.Insert(34, "RBM光阻")
        ComboBox1.Items.Insert(35, "sensor")
        ComboBox1.Items.Insert(36, "Tape/DCT")
        ComboBox1.Items.Insert(37, "tesa")
        ComboBox1.Items.Insert(38, "UV膠")
        ComboBox1.Items.Insert(39, "大金as coating")
        ComboBox1.Items.Insert(40, "化學藥品")
        ComboBox1.Items.Insert(41, "包裝材")
        ComboBox1.Items.Insert(42, "可剝膠")
        ComboBox1.Items.Insert(43, "正型光阻")
        ComboBox1.Items.Insert(44, "光罩")
        ComboBox1.Items.Insert(45, "光學專用間隔紙")
        ComboBox1.Items.Insert(46, "底片")
        ComboBox1.Items.Insert(47, "矽(SI)靶")
        ComboBox1.Items.Insert(48, "保護膜")
        ComboBox1.Items.Insert(49, "負型光阻")
        ComboBox1.Items.Insert(50, "紙箱")
        ComboBox1.Items.Insert(51, "乾膜")
        ComboBox1.Items.Insert(52, "偏光板")
        ComboBox1.Items.Insert(53, "絕緣膠片")
        ComboBox1.Items.Insert(54, "馳晟膠帶")
        ComboBox1.Items.Insert(55, "網版")
        ComboBox1.Items.Insert(56, "遠紡 PET-Tray皮料")
        ComboBox1.Items.Insert(57, "銀膠")
        ComboBox1.Items.Insert(58, "膠")
        ComboBox1.Items.Insert(59, "緩衝材")

    End Sub

    Private Sub InitializeDataGridView()
        ' Set the column header names.
        DataGridView1.ColumnCount = 8
        DataGridView1.ColumnHeadersVisible = True
        ' Selected cells are drawn with a red background.
        DataGridView1.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Red

        ' Set the style of the column headers.
        Dim columnHeaderStyle As New DataGridViewCellStyle
        columnHeaderStyle.BackColor = Color.Beige
        columnHeaderStyle.Font = New Font("Verdana", 10, FontStyle.Bold)
        DataGridView1.ColumnHeadersDefaultCellStyle = columnHeaderStyle

        ' Auto resize columns to fit their contents.
        DataGridView1.AutoSizeColumnsMode = _
         DataGridViewAutoSizeColumnsMode.AllCells

        ' Column order here must match the column order of the SELECT in button1_Click. Rows are
        ' added positionally, so column 7 receives the `識別碼` value that
        ' DataGridView1_CellDoubleClick reads back.
        DataGridView1.Columns(0).Name = res.GetString("Head1.Text")
        DataGridView1.Columns(1).Name = res.GetString("Label7.Text")
        DataGridView1.Columns(2).Name = res.GetString("Label8.Text")
        DataGridView1.Columns(3).Name = res.GetString("Head2.Text")
        DataGridView1.Columns(4).Name = res.GetString("Head3.Text")
        DataGridView1.Columns(5).Name = res.GetString("Head4.Text")
        DataGridView1.Columns(6).Name = res.GetString("Head5.Text")
        DataGridView1.Columns(7).Name = res.GetString("Head6.Text")


    End Sub


    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim query As String
        Dim reader As MySqlDataReader
        ' Slot positions only fix the order of conditions in the WHERE clause. Slots 1, 5, 6, 19,
        ' 20, 30, 31, 32, 34, 35 and 36 are used, and any slot left as Nothing is skipped by the
        ' loop.
        Dim data(0 To 40) As String
        Dim condition_sql As String = ""
        Dim temp_cond As String = ""
        Dim first_cond As Boolean = False

        Dim myConnection As New MySqlConnection


        ' Requires a connection string named "gps" in the application configuration. If it is
        ' missing, ConnectionStrings returns Nothing and reading .ConnectionString throws outside
        ' the Try.
        myConnection.ConnectionString = ConfigurationManager.ConnectionStrings("gps").ConnectionString

        Try
            myConnection.Open()

            If TextBox5.Text <> "" Then
                ' The date filters compare the DATE part of the column against the raw text from
                ' TextBox5–TextBox8. MySQL converts that text when comparing, so the boxes are
                ' expected to hold the yyyy/MM/dd form that the DateTimePicker handlers write.
                data(5) = " date(`8`) >= @date8From "
            End If
            If TextBox6.Text <> "" Then
                data(6) = " date(`8`) <= @date8To "
            End If
            If TextBox7.Text <> "" Then
                data(19) = " date(`7`) >= @date7From "
            End If
            If TextBox8.Text <> "" Then
                data(20) = " date(`7`) <= @date7To "
            End If
            ' When CheckBox1 is unchecked, only rows whose `7` yields no date (NULL) are kept.
            ' Checking the box removes that restriction instead of adding one.
            If CheckBox1.CheckState = CheckState.Checked Then

            Else
                data(35) = "  isnull(date(`7`))  "
            End If

            If TextBox1.Text <> "" Then
                ' Each text filter is wrapped in % on both sides when its parameter is added
                ' below, so it matches anywhere in the column. For example, ComboBox1 = "AS" also
                ' matches "AS Coating" and "ASF防爆膜".
                data(1) = " `1` Like @field1 "
            End If
            If TextBox2.Text <> "" Then
                data(30) = " `10` Like @field10 "
            End If
            If TextBox3.Text <> "" Then
                data(31) = " `15` Like @field15 "
            End If
            If TextBox4.Text <> "" Then
                data(32) = " `18` Like @field18 "
            End If
            If ComboBox1.Text <> "" Then
                data(34) = " `101` like @field101"
            End If

            ' Slot 36 is filled unconditionally. Every search is therefore restricted to rows
            ' whose `102` equals Label6's text, and the loop always produces a WHERE clause.
            data(36) = " `102` = @field102"

            ' first_cond decides whether a condition starts the clause with " where " or is
            ' appended with " and ".
            For index = 1 To 36
                If data(index) <> "" Then
                    If first_cond = False Then
                        temp_cond = " where " & data(index)
                        first_cond = True
                    Else
                        temp_cond = temp_cond & " and " & data(index)

                    End If

                End If
            Next

            If temp_cond <> "" Then
                condition_sql = temp_cond & " Order by `1` "
            Else
                condition_sql = " Order by `1` "
            End If

            query = "Select `1`,`8`,`7`,`10`,`15`,`18`,`101`,`識別碼`  "

            query = query & "From gpsrequestform "
            query = query & condition_sql

            Dim adapter As New MySqlDataAdapter
            ' All ten parameters are added whether or not their condition made it into the SQL.
            ' Only the ones named in the built query are referenced.
            adapter.SelectCommand = New MySqlCommand(query, myConnection)
            adapter.SelectCommand.Parameters.AddWithValue("@date8From", TextBox5.Text)
            adapter.SelectCommand.Parameters.AddWithValue("@date8To", TextBox6.Text)
            adapter.SelectCommand.Parameters.AddWithValue("@date7From", TextBox7.Text)
            adapter.SelectCommand.Parameters.AddWithValue("@date7To", TextBox8.Text)
            adapter.SelectCommand.Parameters.AddWithValue("@field1", "%" & TextBox1.Text & "%")
            adapter.SelectCommand.Parameters.AddWithValue("@field10", "%" & TextBox2.Text & "%")
            adapter.SelectCommand.Parameters.AddWithValue("@field15", "%" & TextBox3.Text & "%")
            adapter.SelectCommand.Parameters.AddWithValue("@field18", "%" & TextBox4.Text & "%")
            adapter.SelectCommand.Parameters.AddWithValue("@field101", "%" & ComboBox1.Text & "%")
            adapter.SelectCommand.Parameters.AddWithValue("@field102", Label6.Text)
            reader = adapter.SelectCommand.ExecuteReader()

            ' Old rows are removed only after the query has executed successfully. If the query
            ' throws, the grid keeps its previous contents.
            DataGridView1.Rows.Clear()

            Do While reader.Read
                ' Values are converted with ToString in the same eight-column order as the SELECT,
                ' so a database NULL becomes an empty string in the grid.
                DataGridView1.Rows.Add(reader(0).ToString, _
                                       reader(1).ToString, _
                                      reader(2).ToString, _
                                       reader(3).ToString, _
                                       reader(4).ToString, _
                                       reader(5).ToString, _
                                 reader(6).ToString, _
                                 reader(7).ToString)
            Loop
            reader.Close()
            myConnection.Close()


        Catch myerror As MySqlException
            ' Only MySqlException is caught and reported here, whether it comes from opening the
            ' connection or from running the query. Other exception types propagate to the caller,
            ' and the Finally block still disposes the connection.
            MessageBox.Show("Cannot connect to database: " & myerror.Message)
        Finally
            myConnection.Dispose()

        End Try


        ' Row and header sizes are recalculated even after a failed query, so the grid fits
        ' whatever rows it currently holds.
        DataGridView1.AutoResizeColumnHeadersHeight()
        DataGridView1.AutoResizeRows(DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders)
    End Sub

    ' Create the ContextMenuStrip.
    Private Sub InitializeContextMenu()
        ' The menu is attached to column 0 only. Right-clicking a cell in that column shows it,
        ' because cells inherit their column's ContextMenuStrip.
        Dim shortcutMenu As New System.Windows.Forms.ContextMenuStrip()

        ' Create an item with an event that runs the search.
        Dim shortcutMenuItem As New _
            System.Windows.Forms.ToolStripMenuItem("Search for recipe", _
            Nothing, New EventHandler(AddressOf ShortcutMenuClick))

        ' Add the  items to the context menus.
        shortcutMenu.Items.Add(shortcutMenuItem)

        ' Set the ContextMenuStrip property to the ContextMenuStrip. 
        Me.DataGridView1.Columns(0).ContextMenuStrip = shortcutMenu
    End Sub
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        ' SelectedRows is only non-empty when whole rows are selected. A double-click that selects
        ' a single cell therefore does nothing.
        If DataGridView1.SelectedRows.Count = 0 Then Return

        ' Cells(7) holds the `識別碼` value from the query. gDbId is set before Form3 is shown so the
        ' value is in place when that form opens.
        gDbId = DataGridView1.SelectedRows(0).Cells(7).Value
        Form3.Show()
    End Sub


    ' Save the cell on which the mouse clicks.
    Private clickedCell As DataGridViewCell

    ' Capture the cell under a right mouse click.

    Private Sub dataGridView1_MouseDown(ByVal sender As Object, _
     ByVal e As MouseEventArgs) Handles DataGridView1.MouseDown
        ' Only right-clicks are recorded. clickedCell is what ShortcutMenuClick reads when the
        ' context menu item is chosen.
        If e.Button = MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = _
                DataGridView1.HitTest(e.X, e.Y)

            ' Clicks on headers or empty grid space leave clickedCell unchanged, so it can still
            ' refer to an earlier cell.
            If hti.Type = DataGridViewHitTestType.Cell Then

                clickedCell = DataGridView1.Rows(hti.RowIndex).Cells(hti.ColumnIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the default browser on a web search for the clicked cell's text. The text is appended
    ''' to the query string as-is, and nothing happens when no cell has been right-clicked yet.
    ''' </summary>
    Private Sub ShortcutMenuClick(ByVal sender As Object, ByVal e As EventArgs)

        'Check that there is a cell on which the mouse was clicked.
        If Not (clickedCell Is Nothing) Then
            ' Read the text from the clicked cell.
            Dim txt As String = clickedCell.Value

            ' Search on the Internet.
            System.Diagnostics.Process.Start("http://search.msn.com/results.aspx?q=" & txt)
        End If
    End Sub
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click

    End Sub

    Private Sub DateTimePicker1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DateTimePicker1.MouseDown

        ' The textbox is filled on MouseDown as well as on ValueChanged. This way, opening the
        ' picker and keeping its current value still fills TextBox5. In a custom format string,
        ' "/" is replaced by the current culture's date separator.
        TextBox5.Text = DateTimePicker1.Value.ToString("yyyy/MM/dd")

    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        TextBox5.Text = DateTimePicker1.Value.ToString("yyyy/MM/dd")

    End Sub

    Private Sub DateTimePicker2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DateTimePicker2.MouseDown
        TextBox6.Text = DateTimePicker2.Value.ToString("yyyy/MM/dd")

    End Sub

    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        TextBox6.Text = DateTimePicker2.Value.ToString("yyyy/MM/dd")

    End Sub

    Private Sub DateTimePicker3_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DateTimePicker3.MouseDown
        TextBox7.Text = DateTimePicker3.Value.ToString("yyyy/MM/dd")

    End Sub

    Private Sub DateTimePicker3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker3.ValueChanged
        TextBox7.Text = DateTimePicker3.Value.ToString("yyyy/MM/dd")
    End Sub

    Private Sub DateTimePicker4_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DateTimePicker4.MouseDown
        TextBox8.Text = DateTimePicker4.Value.ToString("yyyy/MM/dd")

    End Sub

    Private Sub DateTimePicker4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker4.ValueChanged
        TextBox8.Text = DateTimePicker4.Value.ToString("yyyy/MM/dd")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Passes Label6's text to Form6, the same value that button1_Click compares with `102`.
        ' Form6 is reached through its VB default instance, so repeated clicks reuse one form
        ' object.
        Form6.Label6.Text = Label6.Text
        ' Captions follow gLanguageType rather than Label13. Any value other than "C" produces the
        ' English texts.
        If gLanguageType = "C" Then
            Form6.Text = "輸出報表"
            Form6.GroupBox1.Text = "設定檔案路徑及檔名"
            Form6.Label15.Text = "檔案路徑"
            Form6.Label16.Text = "檔名"
            Form6.Button1.Text = "輸出 Excel 檔案"
        Else
            Form6.Text = "Output report"
            Form6.GroupBox1.Text = "Set file path and file name"
            Form6.Label15.Text = "File path"
            Form6.Label16.Text = "File name"
            Form6.Button1.Text = "Export Excel File"
        End If
        Form6.Show()
    End Sub

    ''' <summary>
    ''' ReleaseComObject lowers the runtime wrapper's COM reference count. Any failure there is
    ''' swallowed, and GC.Collect runs in every case from the Finally block.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub
End Class
