' Exports rows of gpsrequestform to a new Excel workbook, filtered by what the user enters on the
' form. Button1_Click builds a WHERE clause from the text boxes, check box, combo box and Label6,
' and binds each value as a numbered @p parameter. It runs the query once to count the rows and
' again to write them under a header row, then saves the workbook to the folder in TextBox9 and
' the file name in TextBox10, and may open it. The date pickers and the folder dialog only fill
' those text boxes, so the export uses whatever text they hold when the button is clicked. After
' Excel quits, its COM objects are released through releaseObject.
Imports Excel = Microsoft.Office.Interop.Excel
Imports MySql.Data.MySqlClient


Public Class Form6
    ''' <summary>
    ''' Releases one COM reference and then forces a collection. The Finally runs GC.Collect whether
    ''' or not ReleaseComObject throws, and any exception is swallowed so the caller can go on
    ''' releasing the remaining objects.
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

    ''' <summary>
    ''' Runs the whole export in order: header row, filter building, counting pass, writing pass,
    ''' save, close and release, then the optional open. ProgressBar1 steps from 0 to 100 and is
    ''' reset to 0 only on the success path.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet
        Dim wb As Microsoft.Office.Interop.Excel.Workbook
        Dim cnn As MySqlConnection
        ' Slot j of condStr holds a clause whose placeholder is @p plus j, and condVal(j) holds
        ' its value. Both loops below read only slots 1 to 36, so a clause placed in a higher slot
        ' would never be used.
        Dim condStr(40) As String
        Dim condVal(40) As String
        Dim j As Integer

        Dim condAll As String = ""
        Dim cond As String = ""
        Dim firstWhere As Boolean = False
        Dim failed As Boolean = False
        cnn = New MySqlConnection()
        cnn.ConnectionString = ConfigurationManager.ConnectionStrings("gps").ConnectionString
        Dim app1 As New Microsoft.Office.Interop.Excel.Application
        Dim shellApp As Object


        If app1 Is Nothing Then
            If gLanguageType = "C" Then
                MessageBox.Show("Excel is not properly installed!!")
            Else
                MessageBox.Show("沒有安裝Excel!!")
            End If

            Return
        End If

        Dim misValue As Object = System.Reflection.Missing.Value

        wb = app1.Workbooks.Add(misValue)


        ' Cell writes go to the sheet named "sheet1" of the newly added workbook.
        ws = wb.Sheets("sheet1")

        ProgressBar1.Value = 0

        ProgressBar1.Value = 3
        Dim i As Integer

        i = 1
        ' Row 1 gets 20 header captions, in the same order as the 20 columns selected below, so
        ' caption k sits above query column k-1.
        If gLanguageType = "C" Then
            ws.Cells(i, 1) = "GP需求單單號"
            ws.Cells(i, 2) = "廠商編號"
            ws.Cells(i, 3) = "廠商名稱"
            ws.Cells(i, 4) = "廠商聯絡人"
            ws.Cells(i, 5) = "品名"
            ws.Cells(i, 6) = "料號"
            ws.Cells(i, 7) = "開單人"
            ws.Cells(i, 8) = "QA聯絡人"
            ws.Cells(i, 9) = "簽核狀況"
            ws.Cells(i, 10) = "開單日"
            ws.Cells(i, 11) = "希望完成日"
            ws.Cells(i, 12) = "最早測試日"
            ws.Cells(i, 13) = "MSDS日期"
            ws.Cells(i, 14) = "環管表日期"
            ws.Cells(i, 15) = "調查表日期"
            ws.Cells(i, 16) = "保證函日期"
            ws.Cells(i, 17) = "QA簽核日期"
            ws.Cells(i, 18) = "實際完成日"
            ws.Cells(i, 19) = "備註"
            ws.Cells(i, 20) = "識別號"
        Else
            ws.Cells(i, 1) = "GP request id"
            ws.Cells(i, 2) = "Supplier ID"
            ws.Cells(i, 3) = "Supplier Name"
            ws.Cells(i, 4) = "Supplier contact person"
            ws.Cells(i, 5) = "Product name"
            ws.Cells(i, 6) = "Part number"
            ws.Cells(i, 7) = "Requester"
            ws.Cells(i, 8) = "QA contact person"
            ws.Cells(i, 9) = "Audit status"
            ws.Cells(i, 10) = "Request date"
            ws.Cells(i, 11) = "Deadline"
            ws.Cells(i, 12) = "Earlist test date"
            ws.Cells(i, 13) = "MSDS date"
            ws.Cells(i, 14) = "Env date"
            ws.Cells(i, 15) = "REACH date"
            ws.Cells(i, 16) = "Certificate date"
            ws.Cells(i, 17) = "QA audit date"
            ws.Cells(i, 18) = "Actual cmplt date"
            ws.Cells(i, 19) = "Memo"
            ws.Cells(i, 20) = "DB id"

        End If

        ProgressBar1.Value = 10
        Dim qrystr As String
        Dim reccnt As Integer
        Dim ii As Integer

        cond = ""
        condAll = ""
        firstWhere = False
        Try
            cnn.Open()

            ' The date bounds compare date() of the column with the box text as typed. The pickers
            ' fill these boxes in yyyy/MM/dd form.
            If TextBox5.Text <> "" Then
                condStr(5) = " date(`8`) >= @p5 "
                condVal(5) = TextBox5.Text

            End If

            If TextBox6.Text <> "" Then
                condStr(6) = " date(`8`) <= @p6 "
                condVal(6) = TextBox6.Text

            End If

            If TextBox7.Text <> "" Then
                condStr(19) = " date(`7`) >= @p19 "
                condVal(19) = TextBox7.Text
            End If
            If TextBox8.Text <> "" Then
                condStr(20) = " date(`7`) <= @p20 "
                condVal(20) = TextBox8.Text
            End If


            If CheckBox1.CheckState = CheckState.Checked Then
            Else
                ' This clause has no placeholder, so condVal(35) stays Nothing and no parameter is
                ' bound for it. When unchecked, only rows whose date(`7`) is null are kept.
                ' Indeterminate also lands here, because only Checked passes the test.
                condStr(35) = "  isnull(date(`7`))  "
            End If



            ' Each text filter is a substring match. For example, "abc" becomes "%abc%", which
            ' matches any `1` value containing abc.
            If TextBox1.Text <> "" Then
                condStr(1) = " `1` Like @p1 "
                condVal(1) = "%" + TextBox1.Text + "%"
            End If
            If TextBox2.Text <> "" Then
                condStr(30) = " `10` Like @p30 "
                condVal(30) = "%" + TextBox2.Text + "%"
            End If

            If TextBox3.Text <> "" Then
                condStr(31) = " `15` Like @p31 "
                condVal(31) = "%" + TextBox3.Text + "%"
            End If


            If TextBox4.Text <> "" Then
                condStr(32) = " `18` Like @p32 "
                condVal(32) = "%" + TextBox4.Text + "%"
            End If

            ' The combo text is also matched as a substring. For example, "AS" matches "AS
            ' Coating" and "ASF防爆膜" as well as "AS" itself.
            If ComboBox1.Text <> "" Then
                condStr(34) = " `101` like @p34"
                condVal(34) = "%" + ComboBox1.Text + "%"

            End If
            ' This slot is always filled, so every export is limited to rows whose `102` equals
            ' Label6's text, and a WHERE clause is always produced.
            condStr(36) = " `102` = @p36"
            condVal(36) = Label6.Text
            ' Clauses are joined in slot order, not in the order they were set. With TextBox1 and
            ' TextBox5 filled and CheckBox1 checked, this gives " where  `1` Like @p1  and
            ' date(`8`) >= @p5  and  `102` = @p36".
            For j = 1 To 36

                If condStr(j) <> "" Then
                    If firstWhere = False Then
                        cond = " where " + condStr(j)
                        firstWhere = True

                    Else
                        cond = cond + " and " + condStr(j)

                    End If

                End If

            Next

            If cond <> "" Then
                condAll = cond + " Order by `1` "
            Else
                condAll = " Order by `1` "
            End If


            ' The result is ordered by `1`. Reading column k fills sheet column k+1.
            qrystr = "Select `1`,`102`,`2`,`12`,`101`,`18`,`10`,`15`,`103`,`5`,`8`,`22`,`26`,`30`,`34`,`38`,`16`,`7`,`14`,識別碼 " +
                " From gpsrequestform "
            qrystr = qrystr + condAll


            Dim cmd1 As MySqlCommand

            Dim record As MySqlDataReader

            cmd1 = New MySqlCommand()
            cmd1.CommandText = qrystr
            cmd1.Connection = cnn
            ' Only slots with a value get a parameter, and its name is built from the same index
            ' as its placeholder, so @p5 always carries condVal(5).
            For j = 1 To 36
                If condVal(j) IsNot Nothing Then
                    cmd1.Parameters.AddWithValue("@p" & j, condVal(j))
                End If
            Next

            ' This first pass only counts rows, so that the progress bar can be scaled while the
            ' rows are written in the second pass.
            record = cmd1.ExecuteReader()
            reccnt = 0


            While record.Read
                reccnt = reccnt + 1
            End While

            record.Close()


            ' A new command is built with the same text and values, so its parameters are added to
            ' an empty collection rather than a second time to the first command's.
            cmd1 = New MySqlCommand()
            cmd1.CommandText = qrystr
            cmd1.Connection = cnn
            For j = 1 To 36
                If condVal(j) IsNot Nothing Then
                    cmd1.Parameters.AddWithValue("@p" & j, condVal(j))
                End If
            Next

            record = cmd1.ExecuteReader()


            j = 0

            ii = 0

            ' Data rows start at sheet row 2. ii counts written rows from 1 and is used only for
            ' progress.
            i = i + 1
            ii = ii + 1

            While record.Read

                For j = 1 To 20

                    ' Item is zero-based, so cell column j takes field j-1. A database null turns
                    ' into an empty string through ToString.
                    ws.Cells(i, j) = record.Item(j - 1).ToString
                Next
                ' Int truncates the result. With reccnt 4 the bar reads 33, 54, 75 and 97 after
                ' each row. With no rows the loop body never runs, so reccnt is never used as a
                ' divisor.
                ProgressBar1.Value = 12 + Int(ii / reccnt * 85)
                i = i + 1
                ii = ii + 1
            End While

            record.Close()
            cnn.Close()
        Catch ex As MySqlException
            If gLanguageType = "C" Then
                MessageBox.Show("無法連結資料庫" + ex.Message)
            Else
                MessageBox.Show("Cannot connect to database: " + ex.Message)
            End If
            failed = True
        Finally
            ' Dispose runs on both paths, including after a failure in Open.
            cnn.Dispose()
        End Try

        ProgressBar1.Value = 98

        ' Column widths are fitted to the header and to whatever rows were written.
        ws.Cells.EntireColumn.AutoFit()

        ProgressBar1.Value = 100

        ' With the default boxes the path is "c:" + "\" + "RequestList.xls" =
        ' "c:\RequestList.xls". Nothing is saved when the rows could not be read, and a folder that
        ' is missing or can't be written is shown; either way Excel is closed and released below.
        Try
            If Not failed Then wb.SaveAs(TextBox9.Text + "\" + TextBox10.Text, Excel.XlFileFormat.xlWorkbookNormal, misValue, misValue, misValue, misValue, Excel.XlSaveAsAccessMode.xlExclusive, misValue, misValue, misValue, misValue, misValue)
        Catch ex As Exception
            failed = True
            MessageBox.Show(ex.Message)
        End Try

        ' SaveChanges is True only after a successful save. On failure the unsaved workbook is
        ' discarded without a prompt.
        wb.Close(Not failed, misValue, misValue)
        app1.Quit()

        ' The sheet is released first, then the workbook, then the application, so each child
        ' reference is released before its parent.
        releaseObject(ws)
        releaseObject(wb)
        releaseObject(app1)
        ' On any failure the method returns here, so the progress bar keeps its last value, 100.
        If failed Then Return


        If gLanguageType = "C" Then
            MsgBox("已完成Excel報表輸出作業", , "報表輸出")
        Else
            MsgBox("Finished Excel report", , "Output report")

        End If
        Dim Output As Integer
        If gLanguageType = "C" Then
            Output = MsgBox("您要開啟本報表嗎?", MsgBoxStyle.YesNo, "報表檢視作業")

        Else
            Output = MsgBox("Do you want to open the report?", MsgBoxStyle.YesNo, "View report")

        End If


        ' Only Yes opens the file. The Shell.Application object opens the saved path with whatever
        ' program Windows associates with it.
        Select Case Output

            Case MsgBoxResult.Yes

                shellApp = CreateObject("Shell.Application")

                shellApp.Open(TextBox9.Text + "\" + TextBox10.Text)
                shellApp = Nothing

        End Select
        ProgressBar1.Value = 0
    End Sub

   
    Private Sub Form6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        initCombo()


    End Sub

    ''' <summary>
    ''' The chosen folder is copied into TextBox9 on the next timer tick, not here, and only when
    ''' the dialog is closed with OK.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then Timer1.Start()
    End Sub

    ''' <summary>
    ''' A one-shot tick: it copies the chosen folder and stops the timer, so the path is copied once
    ''' for each OK in the dialog.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TextBox9.Text = FolderBrowserDialog1.SelectedPath()
        Timer1.Stop()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' MouseDown fills the box even when the picker value does not change, which ValueChanged alone
    ''' would not do. The same pair is repeated for each of the four pickers and their boxes.
    ''' </summary>
    Private Sub DateTimePicker1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DateTimePicker1.MouseDown
        TextBox5.Text = DateTimePicker1.Value.ToString("yyyy/MM/dd")
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        TextBox5.Text = DateTimePicker1.Value.ToString("yyyy/MM/dd")
    End Sub

    Private Sub DateTimePicker2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DateTimePicker2.MouseDown
        TextBox6.Text = DateTimePicker2.Value.ToString("yyyy/MM/dd")
    End Sub

    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        TextBox6.Text = DateTimePicker2.Value.ToString("yyyy/MM/dd")
    End Sub

    Private Sub DateTimePicker3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DateTimePicker3.MouseDown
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

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Fills the combo with a fixed list of 60 entries at positions 0 to 59. The list is only a set
    ''' of suggestions, because the filter reads ComboBox1.Text, which can also be typed.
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

End Class
