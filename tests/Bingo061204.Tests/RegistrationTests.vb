Imports Microsoft.Win32
Imports netDumbster.smtp

Public Class RegistrationTests
    Inherits FormTest

    ''' <summary>
    ''' The mail account setting points the registration e-mail at this machine.
    ''' </summary>
    Private Function OpenPanel() As Bingo061204.Form1
        ' Writes the mail account that the panel reads. Its server is localhost, so the
        ' registration mail reaches the test's own SMTP server.
        Using Account = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Internet Account Manager\Accounts\00000001")
            Account.SetValue("SMTP Email Address", "player@example.com")
            Account.SetValue("SMTP Server", "localhost")
        End Using
        Dim Main = Open()
        Main.Button6.PerformClick()
        Return Main
    End Function

    <Fact>
    Public Sub RegisterShowsThePanelWithSerialAndMailAccount()
        Dim Main = OpenPanel()
        Assert.All(New Control() {Main.TextBox12, Main.TextBox13, Main.TextBox14, Main.TextBox15, Main.TextBox16,
                                  Main.Button7, Main.Button8, Main.Button9, Main.Button12}, Sub(c) Assert.True(c.Visible))
        Assert.False(Main.DataGrid1.Visible)
        ' This exact serial is also expected in the mail body in the Send test.
        Assert.Equal("0E188", Main.Label11.Text)
        Assert.Equal("player@example.com", Main.TextBox12.Text)
        ' The label shows the account's server after the "SMTP= " prefix.
        Assert.Equal("SMTP= localhost", Main.Label9.Text)
    End Sub

    <Fact>
    Public Sub SendMailsTheSerialToTheAccountsServer()
        Dim Main = OpenPanel()
        Main.TextBox14.Text = "Ann Caller"
        ' The repeated address differs only in case and surrounding spaces and is still accepted.
        ' The mail goes to the account address from TextBox12.
        Main.TextBox13.Text = " PLAYER@Example.com "
        Main.TextBox15.Text = "R-42"
        ' The listener uses port 25 because SmtpClass always connects to the server on port 25.
        Dim Server = SimpleSmtpServer.Start(25)
        Try
            Dim Titles = Answer("OK")
            Main.Button7.PerformClick()
            Assert.Equal({"E-mail SENT OK"}, Titles)
            Assert.True(Main.Label14.Visible)
            Assert.Equal(1, Server.ReceivedEmailCount)
            Dim Mail = Server.ReceivedEmail(0)
            Assert.Equal("bingo_serial@evnenixuk.example", Mail.FromAddress.Address)
            Assert.Equal("player@example.com", Mail.ToAddresses.Single().Address)
            Assert.Equal("Bingo ACTIVATION from Ann Caller", Mail.Subject)
            Dim Body = Mail.MessageParts(0).BodyData
            Assert.Contains("E-MAIL= player@example.com", Body)
            Assert.Contains("NAME= Ann Caller", Body)
            Assert.Contains("REG NUMBER= R-42", Body)
            Assert.Contains("SERIAL NUMBER= 0E188", Body)
        Finally
            Server.Stop()
        End Try
        ' With the server stopped, the send fails and only the failure dialog appears.
        Dim Refused = Answer("OK")
        Main.Button7.PerformClick()
        Assert.Equal({"E-mail NOT received"}, Refused)
    End Sub

    <Theory>
    <InlineData("Al", "player@example.com")>
    <InlineData("Ann Caller", "other@example.com")>
    Public Sub SendRefusesAShortNameOrAnAddressThatDiffers(ByVal Name As String, ByVal Repeated As String)
        Dim Main = OpenPanel()
        Main.TextBox14.Text = Name
        Main.TextBox13.Text = Repeated
        Dim Server = SimpleSmtpServer.Start(25)
        Try
            ' Two replies are armed, but the assertion requires that only the "E-Mail?" dialog
            ' appeared and that no mail was sent.
            Dim Titles = Answer("OK", "OK")
            Main.Button7.PerformClick()
            Assert.Equal({"E-Mail?"}, Titles)
            Assert.Equal(0, Server.ReceivedEmailCount)
            Assert.False(Main.Label14.Visible)
        Finally
            Server.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub ActivateIgnoresACodeOfFewerThanThreeCharacters()
        Dim Main = OpenPanel()
        ' A two-character code is ignored, so the panel stays up and the demo label is unchanged.
        Main.TextBox16.Text = "12"
        Main.Button8.PerformClick()
        Assert.True(Main.Button8.Visible And Main.TextBox16.Visible)
        Assert.False(Main.DataGrid1.Visible)
        Assert.Equal("Demo Version Please Register", Main.Label1.Text)
    End Sub

    <Fact>
    Public Sub ExitPanelHidesItDealsAGameAndLowersTheTrial()
        Dim Main = Open()
        Main.Button2.PerformClick()
        Main.Button6.PerformClick()
        ' The stored Version value is read before leaving the panel. The final assertion expects
        ' exiting to lower it by exactly 0.0000003.
        Dim Before = CDec(TrialKey().GetValue("Version"))
        Main.Button9.PerformClick()
        Assert.False(Main.Button7.Visible Or Main.TextBox16.Visible)
        Assert.True(Main.DataGrid1.Visible)
        Assert.Equal("", Main.TextBox1.Text)
        Assert.Empty(Called(Main))
        Assert.Equal(Before - 0.0000003D, CDec(TrialKey().GetValue("Version")))
    End Sub
End Class
