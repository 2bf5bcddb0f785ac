Imports System.Reflection
Imports System.Threading
Imports MySql.Data.MySqlClient

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' What the tests share: a thread that plays the program's UI thread, answers to modal windows, and
' rows in the database.
Module Ui
    ' Runs a test's steps on a new thread, which gets its own default forms, as the program's UI thread.
    Sub Run(ByVal steps As Action)
        Dim failure As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    steps()
                                Catch ex As Exception
                                    failure = ex
                                End Try
                                ' The forms stay open; none may be finalized, as Form2's and Form52's Dispose end the process.
                                For Each f As Form In Application.OpenForms
                                    GC.SuppressFinalize(f)
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        If Not t.Join(120000) Then Throw New TimeoutException("the UI steps did not finish")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ' The modal windows that the next steps open on this thread get these handlers, one each, in order.
    Sub WhenModal(ByVal ParamArray handlers() As Action(Of Form))
        Dim queue As New Queue(Of Action(Of Form))(handlers)
        Dim handled As New HashSet(Of Form)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim modal = Application.OpenForms.Cast(Of Form)().LastOrDefault(
                                       Function(f) f.Modal AndAlso f.Visible AndAlso Not f.InvokeRequired AndAlso Not handled.Contains(f))
                                   If modal Is Nothing Then Return
                                   handled.Add(modal)
                                   Dim handler = queue.Dequeue()
                                   If queue.Count = 0 Then timer.Stop()
                                   ' Posted, so that this Tick ends and can see a window that the handler opens.
                                   modal.BeginInvoke(handler, modal)
                               End Sub
        timer.Start()
    End Sub

    ' A handler that notes a message box's text and closes it with the answer given.
    Function Reply(ByVal seen As List(Of String), Optional ByVal answer As DialogResult = DialogResult.OK) As Action(Of Form)
        Return Sub(box)
                   seen.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                   box.DialogResult = answer
               End Sub
    End Function

    ' Calls a control's protected On... method, as Windows Forms does when the user acts.
    Sub Raise(ByVal target As Control, ByVal name As String, ByVal e As EventArgs)
        target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    Function Login(ByVal supplier As String, ByVal password As String, ByVal english As Boolean) As HH_GPS.Form1
        Dim window As New HH_GPS.Form1
        window.Show()
        window.TextBox1.Text = supplier
        window.TextBox2.Text = password
        If english Then window.Button2.PerformClick() Else window.Button1.PerformClick()
        Return window
    End Function

    Function Rows(ByVal grid As DataGridView) As List(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(
            Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)))).ToList()
    End Function

    Sub Sql(ByVal text As String, ByVal ParamArray values() As Object)
        Using conn As New MySqlConnection(Configuration.ConfigurationManager.ConnectionStrings("gps").ConnectionString)
            conn.Open()
            Dim cmd As New MySqlCommand(text, conn)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' A new supplier with password "pw", so that each test sees only its own rows.
    Function NewSupplier() As String
        Dim id As String = "T" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Sql("INSERT INTO supply (`1`, `2`, `8`) VALUES (@p0, 'Test supplier', 'pw')", id)
        Return id
    End Function

    ' A request form: request id, requester, QA contact, part number, product, deadline, completion.
    Sub AddRequest(ByVal supplier As String, ByVal requestId As String, ByVal requester As String, ByVal qa As String,
                   ByVal part As String, ByVal product As String, ByVal deadline As String, ByVal completed As Object)
        Sql("INSERT INTO gpsrequestform (`1`,`102`,`2`,`12`,`101`,`18`,`10`,`15`,`103`,`5`,`8`,`22`,`7`,`14`) " &
            "VALUES (@p0,@p1,'Test supplier','Contact',@p2,@p3,@p4,@p5,'Open','2026-01-05',@p6,'2026-02-01',@p7,'memo')",
            requestId, supplier, product, part, requester, qa, deadline, completed)
    End Sub
End Module
