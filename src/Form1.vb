Imports MySql.Data.MySqlClient
Imports System.Resources

''' <summary>
''' Login form whose two buttons check the same supplier ID and password against the supply table,
''' then hand off to a Chinese-language form or an English-language form.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Set in Form1_Load to read the Form2 resource set embedded in this assembly.
    ''' </summary>
    Dim res As ResourceManager
    ''' <summary>
    ''' Chinese-language login: on a match it opens Form2 and sets the language code "C".
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        ''ＭＹＳＱＬ連線
        Dim conn As New MySqlConnection()
        ' The connection string is read from the "gps" entry of the application configuration
        ' file.
        conn.ConnectionString = ConfigurationManager.ConnectionStrings("gps").ConnectionString


        ' Both buttons stay disabled while the query runs; they are re-enabled only on a failed
        ' match or a database error, since a successful login hides this form.
        Button1.Enabled = False
        Button2.Enabled = False


        Dim sUserID As String
        Try
            '開啟連線
            conn.Open()

            sUserID = TextBox1.Text

            ' The ID is bound as a parameter, and only rows whose column named `1` equals it are
            ' returned.
            Dim mySelectQuery As String = "SELECT * FROM supply WhERE `1` = @userId "
            Dim mySqlcmd As New MySqlCommand()

            mySqlcmd.CommandText = mySelectQuery
            mySqlcmd.Connection = conn
            mySqlcmd.Parameters.AddWithValue("@userId", sUserID)
            Dim myReader = mySqlcmd.ExecuteReader


            Dim bMatched As Boolean = False
            While myReader.Read()

                ' A row matches when column 1 equals the ID text and column 8 equals the password
                ' text; one matching row is enough to set bMatched.
                If myReader(1).ToString = TextBox1.Text Then

                    If myReader(8).ToString = TextBox2.Text Then
                        bMatched = True

                    End If
                End If


            End While

            If bMatched = True Then

                ' The supplier ID is kept in a module-level variable so later forms can read it.
                Module1.gSupplierID = TextBox1.Text


                Form2.Text = "ZENDARIX GPMS - 表單快查"
                Form2.Label6.Text = TextBox1.Text

                ' The same language code goes to Form2's label and to the shared Common setting.
                Form2.Label13.Text = "C"
                Common.gLanguageType = "C"

                Form2.Show()
                Me.Visible = False

            Else
                MessageBox.Show("密碼錯誤")
                Button1.Enabled = True
                Button2.Enabled = True

            End If


            ''關閉資源
            myReader.Close()
            conn.Close()


        Catch ex As MySqlException
            MessageBox.Show("Cannot connect to database: " + ex.Message)
            Button1.Enabled = True
            Button2.Enabled = True

        Finally
            ' Dispose runs on every path, so the connection is released even after an error.
            conn.Dispose()
        End Try


    End Sub


    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        res = New ResourceManager("ZENDARIX GPS.Form2", Me.GetType().Assembly)
    End Sub


    ''' <summary>
    ''' English-language login: the same credential check, but it opens Form52 with code "E" and
    ''' does not store gSupplierID.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click

        Button1.Enabled = False
        Button2.Enabled = False

        ''ＭＹＳＱＬ連線
        Dim conn As New MySqlConnection()
        conn.ConnectionString = ConfigurationManager.ConnectionStrings("gps").ConnectionString

        Button2.Enabled = False

        Dim sUserID As String
        Try
            '開啟連線
            conn.Open()

            sUserID = TextBox1.Text

            Dim mySelectQuery As String = "SELECT * FROM supply WhERE `1` = @userId "
            Dim mySqlcmd As New MySqlCommand()

            mySqlcmd.CommandText = mySelectQuery
            mySqlcmd.Connection = conn
            mySqlcmd.Parameters.AddWithValue("@userId", sUserID)
            Dim myReader = mySqlcmd.ExecuteReader


            Dim bMatched As Boolean = False
            While myReader.Read()

                If myReader(1).ToString = TextBox1.Text Then

                    If myReader(8).ToString = TextBox2.Text Then
                        bMatched = True

                    End If
                End If


            End While

            If bMatched = True Then
                ' The English path writes the language code to Form52's label and
                ' Common.gLanguageType before showing it.
                Form52.Label6.Text = TextBox1.Text

                Form52.Label13.Text = "E"
                Common.gLanguageType = "E"

                Form52.Show()
                Me.Visible = False
            Else
                MessageBox.Show("Password is wrong.")
                Button1.Enabled = True
                Button2.Enabled = True
            End If

            ''關閉資源
            myReader.Close()
            conn.Close()


        Catch ex As MySqlException
            MessageBox.Show("Cannot connect to database: " + ex.Message)
            Button1.Enabled = True
            Button2.Enabled = True

        Finally
            conn.Dispose()
        End Try


    End Sub


End Class
