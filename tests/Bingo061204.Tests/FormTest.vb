Imports Microsoft.Win32

''' <summary>
''' Base of the tests that drive Form1. Each test begins as a new install in the test run's own
''' registry store (test.runsettings points MONO_REGISTRY_PATH and HOME at it); modal dialogs are
''' answered from a WinForms timer on the test's thread.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable
    Private ReadOnly Opened As New List(Of Form)
    Private ReadOnly Tickers As New List(Of Timer)

    Protected Sub New()
        Registry.LocalMachine.DeleteSubKeyTree("Software\Windows 95", False)
        Registry.CurrentUser.DeleteSubKeyTree("Software\Microsoft\Internet Account Manager", False)
    End Sub

    Protected Function Open() As Bingo061204.Form1
        Dim Main As New Bingo061204.Form1
        Opened.Add(Main)
        Main.Show()
        Application.DoEvents()
        Return Main
    End Function

    Protected Shared Sub Pump(ByVal Milliseconds As Integer, Optional ByVal Until As Func(Of Boolean) = Nothing)
        Dim Watch = Diagnostics.Stopwatch.StartNew()
        While Watch.ElapsedMilliseconds < Milliseconds
            Application.DoEvents()
            If Until IsNot Nothing AndAlso Until() Then Exit While
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' Answers the next modal dialogs in turn. Each reply is a button's text, or "typed|button"
    ''' to type into the dialog's text box first; a dialog with no such button is closed. Returns
    ''' the titles of the dialogs answered, so a test can tell which ones appeared.
    ''' </summary>
    Protected Function Answer(ByVal ParamArray Replies() As String) As List(Of String)
        Dim Pending As New Queue(Of String)(Replies)
        Dim Titles As New List(Of String)
        Dim Answered As New List(Of Form)
        Dim Ticker As New Timer With {.Interval = 100}
        AddHandler Ticker.Tick,
            Sub()
                For Each Dialog As Form In Application.OpenForms
                    If Not Dialog.Modal OrElse Answered.Contains(Dialog) Then Continue For
                    Answered.Add(Dialog)
                    Titles.Add(Dialog.Text)
                    Dim Reply() As String = Pending.Dequeue().Split("|"c)
                    If Pending.Count = 0 Then Ticker.Stop()
                    If Reply.Length = 2 Then Find(Of TextBox)(Dialog, Function(c) True).Text = Reply(0)
                    Dim Target = Find(Of Button)(Dialog, Function(c) c.Text.Replace("&", "") = Reply.Last())
                    If Target Is Nothing Then Dialog.Close() Else Target.PerformClick()
                    Exit For
                Next
            End Sub
        Tickers.Add(Ticker)
        Ticker.Start()
        Return Titles
    End Function

    Private Shared Function Find(Of T As Control)(ByVal Parent As Control, ByVal Fits As Func(Of T, Boolean)) As T
        For Each Child As Control In Parent.Controls
            If TypeOf Child Is T AndAlso Fits(CType(Child, T)) Then Return CType(Child, T)
            Dim Inner As T = Find(Of T)(Child, Fits)
            If Inner IsNot Nothing Then Return Inner
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The board text of ball n: row (n-1) Mod 10, column (n-1) \ 10.
    ''' </summary>
    Protected Shared Function Cell(ByVal Main As Bingo061204.Form1, ByVal Ball As Integer) As String
        Dim Table = CType(Main.DataGrid1.DataSource, DataTable)
        Return Table.Rows((Ball - 1) Mod 10)((Ball - 1) \ 10).ToString()
    End Function

    Protected Shared Function Called(ByVal Main As Bingo061204.Form1) As List(Of Integer)
        Return Enumerable.Range(1, 90).Where(Function(n) Cell(Main, n) = n.ToString()).ToList()
    End Function

    ''' <summary>
    ''' Runs Print and returns the text of the PDFs that cups-pdf writes for it, oldest first.
    ''' cups-pdf writes to the printing user's home from the passwd file, not to the test's HOME.
    ''' </summary>
    Protected Shared Function Printed(ByVal Count As Integer, ByVal Print As Action) As List(Of String)
        Dim Home = IO.File.ReadAllLines("/etc/passwd").Select(Function(l) l.Split(":"c)).First(Function(f) f(0) = Environment.UserName)(5)
        Dim Folder = IO.Path.Combine(Home, "PDF")
        Dim Pdfs = Function() If(IO.Directory.Exists(Folder), IO.Directory.GetFiles(Folder, "*.pdf"), New String() {})
        Dim Before = Pdfs()
        Print()
        Dim Paths() As String = {}
        Pump(60000, Function()
                        Paths = Pdfs().Except(Before).ToArray()
                        Return Paths.Length >= Count AndAlso Paths.All(Function(p) New IO.FileInfo(p).Length > 0)
                    End Function)
        Threading.Thread.Sleep(1000)
        Return Paths.OrderBy(Function(p) IO.File.GetLastWriteTime(p)).Select(
            Function(p) Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", "-raw """ & p & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()).ToList()
    End Function

    Protected Shared Function TrialKey() As RegistryKey
        Return Registry.LocalMachine.OpenSubKey("Software\Windows 95")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Ticker In Tickers
            Ticker.Dispose()
        Next
        For Each Main In Opened
            Main.Dispose()
        Next
    End Sub
End Class
