''' <summary>
''' Stands in for the GSMAILLib COM SMTP component, which can't be had here. It holds only the
''' members the program calls and hands the message on to System.Net.Mail.SmtpClient.
''' </summary>
Public Interface Smtp
    Function Open(ByVal Server As String) As String
    Function Send(ByVal From As String, ByVal [To] As String, ByVal Subject As String, ByVal Message As String) As String
    Function Close() As String
End Interface

Public Class SmtpClass
    Implements Smtp
    Private Client As System.Net.Mail.SmtpClient

    ''' <summary>
    ''' Remembers the server; like the component, it takes a name only and uses SMTP port 25.
    ''' </summary>
    Public Function Open(ByVal Server As String) As String Implements Smtp.Open
        Client = New System.Net.Mail.SmtpClient(Server, 25)
        Return "OK"
    End Function

    ''' <summary>
    ''' Returns "FAIL" when the server doesn't take the message, and "OK" when it does.
    ''' </summary>
    Public Function Send(ByVal From As String, ByVal [To] As String, ByVal Subject As String, ByVal Message As String) As String Implements Smtp.Send
        Try
            Client.Send(From, [To], Subject, Message)
            Return "OK"
        Catch ex As System.Net.Mail.SmtpException
            Return "FAIL"
        End Try
    End Function

    Public Function Close() As String Implements Smtp.Close
        If Client IsNot Nothing Then Client.Dispose()
        Client = Nothing
        Return "OK"
    End Function
End Class
