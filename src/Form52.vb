' Searches request records in the gpsrequestform table and lists them in a grid that can open a
' record's details. On load the form sets the thread culture from Label13, reads the label texts
' through the resource manager, fills the category combo, builds an eight-column grid and runs one
' search. The search builds a parameterised WHERE clause from whichever filter boxes are filled,
' and it always limits rows to column `102` matching Label6. Double-clicking a row passes its Db
' id through gDbId to Form53. Right-clicking a cell records it, so that the column-0 shortcut menu
' can open a web search for the cell's value.
Imports MySql.Data.MySqlClient
Imports System.Text
Imports System.Globalization
Imports System.Threading
Imports System.Resources

Public Class Form52
    ''' <summary>
    ''' Built in Form2_Load from the HH_GPS.Form2 resources; it supplies the label texts.
    ''' </summary>
    Private res As ResourceManager
    ''' <summary>
    ''' Set by dataGridView1_MouseDown on a right-click over a cell and read by ShortcutMenuClick;
    ''' it keeps the last such cell until another right-click lands on a cell.
    ''' </summary>
    Private clickedCell As DataGridViewCell
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The manager is built before the culture is chosen, but GetString(name) uses
        ' CurrentUICulture at call time, so the texts below follow the Select Case.
        res = New ResourceManager("HH_GPS.Form2", Me.GetType().Assembly)
        Call initCombo()
        ' "C" selects zh-TW and "E" selects en-US; any other value leaves the thread's current
        ' culture unchanged.
        Select Case (Label13.Text)
            Case "C"
                Thread.CurrentThread.CurrentCulture = New CultureInfo("zh-TW")
                Thread.CurrentThread.CurrentUICulture = New CultureInfo("zh-TW")
            Case "E"
                Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
                Thread.CurrentThread.CurrentUICulture = New CultureInfo("en-US")
        End Select
        Label1.Text = res.GetString("Label1.Text")
        Label2.Text = res.GetString("Label2.Text")
        Label3.Text = res.GetString("Label3.Text")
        Label4.Text = res.GetString("Label4.Text")
        Label5.Text = res.GetString("Label5.Text")
        ' The grid must have its eight columns before the search adds eight-value rows, and before
        ' the context menu is attached to column 0.
        Call InitializeDataGridView()
        Call InitializeContextMenu()
        ' The handler ignores sender and e, so passing Nothing runs the initial search with empty
        ' filters.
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
    Private Sub initCombo()
        ' Inserting at consecutive indices from 0 simply appends, so the list shows in the order
        ' written; the search uses ComboBox1.Text, so typed text also filters.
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

        ' Eight columns match the eight values read per row and the eight columns selected in the
        ' query; column 7 holds the Db id read on double-click.
        DataGridView1.ColumnCount = 8    '設定n欄

        DataGridView1.ColumnHeadersVisible = True       'ColumnHeaders可見
        '設定網底色
        DataGridView1.DefaultCellStyle.SelectionBackColor = Color.Red

        'Set back color for header cells, set the font used in header cells
        Dim columnHeaderStyle As New System.Windows.Forms.DataGridViewCellStyle

        columnHeaderStyle.BackColor = System.Drawing.Color.Beige
        columnHeaderStyle.Font = New Font("Verdana", 10, FontStyle.Bold)
        DataGridView1.ColumnHeadersDefaultCellStyle = columnHeaderStyle
        DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells

        ' Names are the header texts and line up with the SELECT order
        ' `1`,`8`,`7`,`10`,`15`,`18`,`101`,`識別碼`.
        DataGridView1.Columns(0).Name = "GP request id"
        DataGridView1.Columns(1).Name = "Expected date"
        DataGridView1.Columns(2).Name = "Finished date"
        DataGridView1.Columns(3).Name = "Requester"
        DataGridView1.Columns(4).Name = "QA Name"
        DataGridView1.Columns(5).Name = "ZENDARIX part number"
        DataGridView1.Columns(6).Name = "Product name"
        DataGridView1.Columns(7).Name = "Db id"
    End Sub
    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '--傳統作法
        Dim Whereclause(40) As String
        Dim condition_sql As String = ""
        Dim Whereclause1 As String = ""
        Dim have_where As Boolean = False
        Dim Selectclause As String
        Using myConnection As New MySqlConnection
            myConnection.ConnectionString = ConfigurationManager.ConnectionStrings("gps").ConnectionString

            Try
                myConnection.Open()

                If (TextBox5.Text <> "") Then
                    ' TextBox5 and TextBox6 bound `8`, shown as Expected date; the pickers fill
                    ' them as yyyy/MM/dd, which the server has to read as a date.
                    Whereclause(5) = " date(`8`) >= @date5 "
                End If
                If (TextBox6.Text <> "") Then
                    Whereclause(6) = " date(`8`) <= @date6 "
                End If
                If (TextBox7.Text <> "") Then
                    Whereclause(19) = " date(`7`) >= @date19 "
                End If
                If (TextBox8.Text <> "") Then
                    Whereclause(20) = " date(`7`) <= @date20 "
                End If
                ' With the box unchecked, the range filters on `7` from TextBox7 and TextBox8 can
                ' match no row, because comparisons with NULL are not true.
                If (CheckBox1.CheckState = CheckState.Checked) Then
                    '沒打勾表示查沒填qc落檔日的
                Else
                    Whereclause(35) = "  isnull(date(`7`))  "
                End If
                ' TextBox1 to TextBox4 filter `1`, `10`, `15` and `18`, shown as request id,
                ' Requester, QA Name and part number.
                If (TextBox1.Text <> "") Then
                    Whereclause(1) = " `1` Like @like1 "
                End If
                If (TextBox2.Text <> "") Then
                    Whereclause(30) = " `10` Like @like30 "
                End If
                If (TextBox3.Text <> "") Then
                    Whereclause(31) = " `15` Like @like31 "
                End If
                If (TextBox4.Text <> "") Then
                    Whereclause(32) = " `18` Like @like32 "
                End If

                If (ComboBox1.Text <> "") Then
                    Whereclause(34) = " `101` like @like34"
                End If

                ' Added unconditionally, so every query is limited to rows whose `102` equals
                ' Label6.Text, and the WHERE clause is never empty.
                Whereclause(36) = " `102` = @label6"
                ' Terms are joined in slot order, not code order; with only TextBox1 filled and
                ' CheckBox1 checked this gives " where  `1` Like @like1  and  `102` = @label6"
                ' followed by the ORDER BY.
                For i = 1 To 36
                    If (Whereclause(i) <> "") Then
                        If have_where = False Then
                            Whereclause1 = " where " + Whereclause(i)
                            have_where = True
                        Else
                            Whereclause1 = Whereclause1 + " and " + Whereclause(i)
                        End If
                    End If
                Next i

                If Whereclause1 <> "" Then
                    condition_sql = Whereclause1 + " Order by `1` "
                Else
                    condition_sql = " Order by `1` "
                End If
                Selectclause = "Select `1`,`8`,`7`,`10`,`15`,`18`,`101`,`識別碼`  From gpsrequestform "
                Selectclause = Selectclause + condition_sql

                Dim myCommand2 As New MySqlCommand
                myCommand2.CommandText = Selectclause
                myCommand2.Connection = myConnection
                ' All ten parameters are added whether or not their clause was built; filter text
                ' reaches the server only as parameter values.
                myCommand2.Parameters.AddWithValue("@date5", TextBox5.Text)
                myCommand2.Parameters.AddWithValue("@date6", TextBox6.Text)
                myCommand2.Parameters.AddWithValue("@date19", TextBox7.Text)
                myCommand2.Parameters.AddWithValue("@date20", TextBox8.Text)
                ' Each LIKE value is wrapped in % for a substring match; a % or _ typed by the
                ' user also acts as a wildcard.
                myCommand2.Parameters.AddWithValue("@like1", "%" + TextBox1.Text + "%")
                myCommand2.Parameters.AddWithValue("@like30", "%" + TextBox2.Text + "%")
                myCommand2.Parameters.AddWithValue("@like31", "%" + TextBox3.Text + "%")
                myCommand2.Parameters.AddWithValue("@like32", "%" + TextBox4.Text + "%")
                myCommand2.Parameters.AddWithValue("@like34", "%" + ComboBox1.Text + "%")
                myCommand2.Parameters.AddWithValue("@label6", Label6.Text)


                ' ExecuteReader runs before the grid is cleared, so a failed open or query leaves
                ' the previous rows on screen.
                Dim myData As MySqlDataReader = myCommand2.ExecuteReader()

                DataGridView1.Rows.Clear()

                Do While myData.Read()
                    'MySqlDataReader('欄位索引)
                    DataGridView1.Rows.Add(New Object() {myData(0).ToString(), myData(1).ToString(), myData(2).ToString(), myData(3).ToString(), myData(4).ToString(), myData(5).ToString(), myData(6).ToString(), myData(7).ToString()})
                Loop

                myData.Close()
                myConnection.Close()

            Catch myerror As MySqlException
                ' Only MySqlException is caught, and a failed query shows this same connect
                ' message; other exception types propagate to the caller.
                MessageBox.Show("Cannot connect to database: " + myerror.Message)
            End Try
        End Using
        ' These resizes run after the Using block, even when the search failed.
        DataGridView1.AutoResizeColumnHeadersHeight()
        DataGridView1.AutoResizeRows(DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders)
        Return

    End Sub


    Private Sub InitializeContextMenu()
        Dim searchItem As ToolStripMenuItem = New ToolStripMenuItem("Search for recipe", _
            Nothing, New EventHandler(AddressOf ShortcutMenuClick))
        Dim shortcutMenu As ContextMenuStrip = New ContextMenuStrip()
        shortcutMenu.Items.Add(searchItem)
        ' The menu is attached only to column 0, so it appears only for GP request id cells.
        DataGridView1.Columns(0).ContextMenuStrip = shortcutMenu
    End Sub
    ' DataGridViews mouse click handler.
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' The check relies on SelectedRows, not on e.RowIndex; when no whole row is selected, the
        ' double-click does nothing.
        If DataGridView1.SelectedRows.Count = 0 Then
            Return
        End If
        ' Column 7 holds `識別碼` from the query; it is stored in gDbId before Form53's default
        ' instance is shown.
        gDbId = DataGridView1.SelectedRows(0).Cells(7).Value
        Form53.Show()
    End Sub

    ' DataGridViews mouse click handler.
    Private Sub dataGridView1_MouseDown(ByVal sender As Object, _
      ByVal e As MouseEventArgs) Handles DataGridView1.MouseDown
        ' MouseDown fires before the context menu opens, so clickedCell already refers to the
        ' right-clicked cell when ShortcutMenuClick runs.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = Me.DataGridView1.HitTest(e.X, e.Y)
            ' Right-clicks on headers or empty area leave clickedCell unchanged.
            If hti.Type = System.Windows.Forms.DataGridViewHitTestType.Cell Then
                clickedCell = DataGridView1.Rows(hti.RowIndex).Cells(hti.ColumnIndex)
            End If
        End If
    End Sub
    ' Handler for the shortcut menu's click event.
    Private Sub ShortcutMenuClick(ByVal sender As Object, ByVal e As EventArgs)
        If Not clickedCell Is Nothing Then
            ' Assigning the Object value to a String relies on implicit conversion; the text is
            ' appended to the query string as is, without URL encoding.
            Dim txt As String = clickedCell.Value
            ' Process.Start with a URL hands it to the system's default handler.
            Process.Start("http://search.msn.com/results.aspx?q=" + txt)
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click

    End Sub

    Private Sub DateTimePicker1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DateTimePicker1.MouseDown
        ' MouseDown copies the picker's current value even when the user does not change it, which
        ' ValueChanged alone would miss.
        TextBox5.Text = DateTimePicker1.Value.ToString("yyyy/MM/dd")
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        ' In a custom format "/" is the culture's date separator; both zh-TW and en-US use "/", so
        ' the text keeps the yyyy/MM/dd form.
        TextBox5.Text = DateTimePicker1.Value.ToString("yyyy/MM/dd")
    End Sub

    Private Sub DateTimePicker2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DateTimePicker2.MouseDown
        TextBox6.Text = DateTimePicker2.Value.ToString("yyyy/MM/dd")
    End Sub

    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        TextBox6.Text = DateTimePicker2.Value.ToString("yyyy/MM/dd")
    End Sub

    Private Sub DateTimePicker3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DateTimePicker3.MouseDown
        ' TextBox7 and TextBox8 bound `7`, shown as Finished date, used by the search only when
        ' filled.
        TextBox7.Text = DateTimePicker3.Value.ToString("yyyy/MM/dd")
    End Sub

    Private Sub DateTimePicker3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker3.ValueChanged
        TextBox7.Text = DateTimePicker3.Value.ToString("yyyy/MM/dd")
    End Sub

    Private Sub DateTimePicker4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DateTimePicker4.MouseDown
        TextBox8.Text = DateTimePicker4.Value.ToString("yyyy/MM/dd")
    End Sub

    Private Sub DateTimePicker4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker4.ValueChanged
        TextBox8.Text = DateTimePicker4.Value.ToString("yyyy/MM/dd")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Form6 receives the same Label6 value that scopes this form's query through @label6.
        Form6.Label6.Text = Label6.Text
        Form6.Show()
    End Sub
    Private Sub releaseObject(ByVal obj As Object)
        Try
            ' ReleaseComObject decrements the runtime callable wrapper's reference count; a
            ' non-COM argument throws, and the Catch swallows it.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            ' Clearing obj changes only this method's ByVal copy, not the caller's variable.
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            ' Finally runs on both paths, so a full collection is forced on every call.
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' CheckBox1's state is read only when a search runs, so toggling it has no effect until
    ''' Button1 is clicked.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

    End Sub

    ''' <summary>
    ''' ComboBox1 changes likewise take effect only at the next search.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub
End Class
