Imports System.Reflection
Imports HH_GPS.My

''' <summary>
''' Checks the login window: its start-up form, the Chinese and English buttons, and a wrong
''' password.
''' </summary>
Public Class LoginTests

    <Fact>
    Sub StartShowsTheLoginWindow()
        Ui.Run(Sub()
                   Dim app As New MyApplication()
                   ' OnCreateMainForm and MainForm are protected on the VB application framework's
                   ' base class, so reflection builds the start form without running the
                   ' application.
                   GetType(MyApplication).GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
                   Dim main = CType(GetType(MyApplication).GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app), HH_GPS.Form1)
                   main.Show()
                   Assert.Equal("ZENDARIX GPMS Login V1.1", main.Text)
                   Assert.NotNull(main.PictureBox1.Image)
               End Sub)
    End Sub

    <Fact>
    Sub ChineseLoginOpensForm2()
        Dim supplier = Ui.NewSupplier()
        Ui.Run(Sub()
                   Dim window = Ui.Login(supplier, "pw", english:=False)
                   Dim list = MyProject.Forms.Form2
                   Assert.True(list.Visible)
                   ' A good login hides the login window and shows the list.
                   Assert.False(window.Visible)
                   Assert.Equal(supplier, list.Label6.Text)
                   ' Label13 shows the language code that the login stored in gLanguageType.
                   Assert.Equal("C", list.Label13.Text)
                   Assert.Equal("C", HH_GPS.Common.gLanguageType)
                   Assert.Equal(supplier, HH_GPS.Module1.gSupplierID)
               End Sub)
    End Sub

    <Fact>
    Sub EnglishLoginOpensForm52()
        Dim supplier = Ui.NewSupplier()
        Ui.Run(Sub()
                   Dim window = Ui.Login(supplier, "pw", english:=True)
                   Dim list = MyProject.Forms.Form52
                   Assert.True(list.Visible)
                   Assert.False(window.Visible)
                   Assert.Equal(supplier, list.Label6.Text)
                   Assert.Equal("E", list.Label13.Text)
                   Assert.Equal("E", HH_GPS.Common.gLanguageType)
               End Sub)
    End Sub

    <Fact>
    Sub WrongPasswordSaysSoAndLetsTheUserTryAgain()
        Dim supplier = Ui.NewSupplier()
        Ui.Run(Sub()
                   Dim seen As New List(Of String)
                   ' Each failed login opens one message box, so two replies are queued, in the
                   ' order of the logins.
                   Ui.WhenModal(Ui.Reply(seen), Ui.Reply(seen))
                   Dim chinese = Ui.Login(supplier, "wrong", english:=False)
                   Dim english = Ui.Login(supplier, "wrong", english:=True)
                   ' Each message is in the language of the button pressed.
                   Assert.Equal({"密碼錯誤", "Password is wrong."}, seen)
                   For Each window In {chinese, english}
                       Assert.True(window.Visible)
                       ' Both buttons are enabled again, so the user can retry.
                       Assert.True(window.Button1.Enabled AndAlso window.Button2.Enabled)
                   Next
               End Sub)
    End Sub
End Class
