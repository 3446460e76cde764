''' <summary>
''' Runs a 90-ball bingo caller and prints strips of six bingo tickets from one Windows Forms
''' window. FindCompleteNumbers shuffles the draw order into NumberArray. Button2_Click, pressed by
''' hand or called by Timer1, takes the entry at GetOne, marks it in OrderArray, and FillDatagrid
''' redraws the 10-by-9 board; Button3_Click steps back one draw. For printing, DoCards fills the
''' shared CardsReal array through FillCard, SortCard, Five and SortCard2, retrying until its checks
''' pass, and TestPrint flattens the result into a comma list for the printer object. Form1_Load
''' updates a counter under HKLM\Software\Windows 95 through AddKey and UpdateKey to choose demo,
''' full or locked mode, while the registration panel toggled by OnOff reads the mail account and
''' volume serial, e-mails them and checks an activation code.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Replaced with a fresh instance for every strip in TestPrint, so this first instance is never
    ''' printed.
    ''' </summary>
    Dim myPrinter As New PlainVanillaTextPrinter
    Dim HeaderStr As String
    ''' <summary>
    ''' Draw order: after FindCompleteNumbers, slots 1 to 90 hold a random permutation of 1 to 90,
    ''' and slot k is the ball called on the k-th draw; slot 0 stays 0.
    ''' </summary>
    Dim NumberArray As New ArrayList
    ''' <summary>
    ''' Board state: entry n holds the padded text " n " while n is undrawn and the bare number n
    ''' once drawn, so the grid shows the two differently; entry 0 is never shown.
    ''' </summary>
    Dim OrderArray As New ArrayList
    ''' <summary>
    ''' GetOne is the number of the next draw, running from 1 up to 91 after the last ball; Ticks
    ''' counts seconds since the last automatic draw.
    ''' </summary>
    Dim GetOne, Ticks, Ticks2 As Short
    Dim YourSMTP As String
    Dim RegText As String = "Registered Version 1.88"
    Dim DemoText As String = "Demo Version Please Register"
    Dim MustRegNow As String = "YOU MUST REGISTER NOW"
    ''' <summary>
    ''' FlashBlack is the phase of the TextBox1 flash in Timer3_Tick; LimitPrint adds the demo text
    ''' to each sheet and is passed on to the printer.
    ''' </summary>
    Dim FlashBlack, LimitPrint As Boolean
    ''' <summary>
    ''' Strip of six tickets indexed (row 1-3, ticket 1-6, column 1-9); index 0 of each dimension is
    ''' unused and 0 marks a blank cell. Column c holds numbers from one decade, with 90 falling
    ''' into column 9.
    ''' </summary>
    Dim CardsReal(3, 6, 9) As Short
    ''' <summary>
    ''' Numbers taken off tickets holding more than 15, waiting to be placed on tickets holding
    ''' fewer.
    ''' </summary>
    Dim SurplusArray As New ArrayList
    ''' <summary>
    ''' True while the strip in CardsReal still fails a check; DoCards repeats its whole build until
    ''' this is False.
    ''' </summary>
    Dim FailedFlag As Boolean = True
    ''' <summary>
    ''' Every number on the strip, gathered in ticket, row, column order into slots 1 to 90.
    ''' </summary>
    Dim TestArray(90) As Short
    Dim PrStr As String
    ''' <summary>
    ''' Presence table indexed by number: slot n holds n when n appears somewhere in TestArray.
    ''' </summary>
    Dim Testing(90) As Short
    ''' <summary>
    ''' False until the print dialog has been accepted once in a print job, so later sheets reuse
    ''' its printer and copy count.
    ''' </summary>
    Dim PrintingFlag As Boolean
    ''' <summary>
    ''' Tickets per printed sheet, 1 to 6, set from the InputBox in Print_Button_Click.
    ''' </summary>
    Dim CardsPerSheet As Short = 6
    ''' <summary>
    ''' Form-level counters shared by DoCards and TestPrint (Zz, Ww, Qq, Tt, Cnt, Hh); running one
    ''' while the other is mid-loop would overwrite its indexes.
    ''' </summary>
    Private Range1, Range2, Ww, Zz, Cnt, Hh, Qq, Tt, Lp, QqInt As Short
    Dim MoveArray As New ArrayList
    ''' <summary>
    ''' Seeded from the clock; taking Ticks Mod Int32.MaxValue keeps the seed within the Integer
    ''' range that Random accepts.
    ''' </summary>
    Dim objRandom As New Random(DateTime.Now.Ticks Mod Int32.MaxValue)

#Region "MAIN GAME"
    ''' <summary>
    ''' Resets the game: stops automatic calling, builds a fresh shuffled draw order, marks all 90
    ''' numbers undrawn and redraws the board.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Calls from code pass a number as sender, so only a real button click asks for
        ' confirmation.
        If sender.GetType().Name = "Button" Then
            If MsgBox("RESET BINGO NUMBERS?", MsgBoxStyle.YesNo, "RESET NUMBERS?") = MsgBoxResult.No Then Exit Sub
        End If
        ' Stops Timer1 and re-enables the controls that automatic calling disabled.
        Button5_Click(1, e)
        Me.GetOne = 1
        ResetTextBoxes()
        OrderArray.Clear()
        NumberArray.Clear()   'added
        Dim Letter As String
        ' Runs 0 to 90 as indexes 0 to 90 of OrderArray, so OrderArray(n) holds " n "; for
        ' example, ball 7 becomes " 7 ".
        For Ball As Short = 1 To 91
            Letter = " " & (Ball - 1) & " "
            OrderArray.Add(Letter)
            ' These zeros are discarded, because FindCompleteNumbers clears the list and rebuilds
            ' it.
            NumberArray.Add(0)   'Added
        Next
        Label12.Hide()
        FindCompleteNumbers(NumberArray)
        ' The table style must be in place before FillDatagrid binds the "Bingo" table so that the
        ' column layout applies.
        CustomiseDatagrid1()
        FillDatagrid()
        TextBox9.Enabled = True
        Button10.Enabled = True
        Button3.Enabled = True
        Button2.Select()
    End Sub
    Private Sub Act()
        Dim ActCode, SerialNoD As String
        Dim i, SerialNo As Integer
        ActCode = "Activation decode"
        SerialNo = 5336
        SerialNoD = TextBox16.Text
        i = 1
        Do While i < 13
            SerialNo = SerialNo + (SerialNo & 4887) + (i & SerialNoD)
            i = i + 1
        Loop
        If ActCode = SerialNo - (i / SerialNoD + 6335) Then
            TextBox9.Enabled = True
            Button10.Enabled = True
            Button3.Enabled = True
            Label1.Text = "Registered Version 1.88"
        End If
    End Sub
    ''' <summary>
    ''' Shuffles by rejection: for each draw number 1 to 90, it picks random positions until one
    ''' still holds 0 and stores the draw number there, giving a permutation in slots 1 to 90. The
    ''' parameter is an ArrayList reference, so the caller's list is changed in place. Later draws
    ''' need more retries; the last one waits for the single free slot out of 90.
    ''' </summary>
    Private Sub FindCompleteNumbers(ByVal NumberArray)
        NumberArray.Clear()
        Dim SearchN As Short
        Dim Index As Short
        For Index = 1 To 91
            NumberArray.Add(0)
        Next
        SearchN = GetRandomNumber(1, 6)
        For Index = 1 To 90
            Do
                ' GetRandomNumber is inclusive of both ends, so slot 0 is never picked and stays
                ' 0.
                SearchN = GetRandomNumber(1, 90)
                If NumberArray(SearchN) = 0 Then
                    NumberArray(SearchN) = Index
                    Exit Do
                End If
            Loop
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the whole board from OrderArray on every call, as a new ten-row table named to
    ''' match the table style.
    ''' </summary>
    Private Sub FillDatagrid()
        Dim Dset As New DataSet()
        Dim Dtable As New DataTable("Bingo")
        Dim DRow As DataRow
        Dset.Clear()
        Me.DataBindings.Clear()
        DataGrid1.Refresh()
        Dtable.Columns.Add("a", System.Type.GetType("System.String"))
        Dtable.Columns.Add("b", System.Type.GetType("System.String"))
        Dtable.Columns.Add("c", System.Type.GetType("System.String"))
        Dtable.Columns.Add("d", System.Type.GetType("System.String"))
        Dtable.Columns.Add("e", System.Type.GetType("System.String"))
        Dtable.Columns.Add("f", System.Type.GetType("System.String"))
        Dtable.Columns.Add("g", System.Type.GetType("System.String"))
        Dtable.Columns.Add("h", System.Type.GetType("System.String"))
        Dtable.Columns.Add("i", System.Type.GetType("System.String"))
        Dtable.Columns.Add("j", System.Type.GetType("System.String"))
        Dset.Tables.Add(Dtable)
        Dim c As Short
        ' Row c, column k shows OrderArray(c + 1 + 10k): column a holds 1-10 downwards and column
        ' i holds 81-90; for c = 4, column d shows entry 35. Column j is never given a value.
        For c = 0 To 9
            DRow = Dtable.NewRow()
            DRow(0) = OrderArray.Item(c + 1)
            DRow(1) = OrderArray.Item(c + 11)
            DRow(2) = OrderArray.Item(c + 21)
            DRow(3) = OrderArray.Item(c + 31)
            DRow(4) = OrderArray.Item(c + 41)
            DRow(5) = OrderArray.Item(c + 51)
            DRow(6) = OrderArray.Item(c + 61)
            DRow(7) = OrderArray.Item(c + 71)
            DRow(8) = OrderArray.Item(c + 81)

            Dtable.Rows.Add(DRow)
        Next
        ' Binding a new table replaces the previous one; the style from CustomiseDatagrid1 applies
        ' because both use the name "Bingo".
        DataGrid1.DataSource = Dtable
    End Sub
    ''' <summary>
    ''' Defines a read-only, unsortable layout for the nine board columns a to i, with B I N G O
    ''' over the middle five; column j has no style.
    ''' </summary>
    Private Sub CustomiseDatagrid1()
        Dim GridStyle As New DataGridTableStyle()
        DataGrid1.TableStyles.Clear()
        GridStyle.MappingName = "Bingo"
        GridStyle.ForeColor = Color.Silver
        GridStyle.AllowSorting = False
        GridStyle.RowHeadersVisible = False
        GridStyle.ColumnHeadersVisible = True
        GridStyle.HeaderBackColor = Color.LightGoldenrodYellow
        GridStyle.GridLineColor = Color.Gold
        GridStyle.ReadOnly = True
        GridCol(GridStyle, "a", " ", 60)
        GridCol(GridStyle, "b", " ", 60)
        GridCol(GridStyle, "c", "B", 60)
        GridCol(GridStyle, "d", "I", 60)
        GridCol(GridStyle, "e", "N", 60)
        GridCol(GridStyle, "f", "G", 60)
        GridCol(GridStyle, "g", "O", 60)
        GridCol(GridStyle, "h", " ", 60)
        GridCol(GridStyle, "i", " ", 60)
        DataGrid1.TableStyles.Add(GridStyle)
    End Sub
    ''' <summary>
    ''' Adds one centred text column bound to column Name; cells holding null are shown as "-".
    ''' </summary>
    Private Sub GridCol(ByVal Tsl As DataGridTableStyle, ByVal Name As String, ByVal Header As String, ByVal Width As Integer)
        Dim GridColumn As New DataGridColoredTextBoxColumn()
        GridColumn.MappingName = Name
        GridColumn.HeaderText = Header
        GridColumn.Alignment = HorizontalAlignment.Center
        GridColumn.Width = Width
        GridColumn.NullText = "-"
        Tsl.GridColumnStyles.Add(GridColumn)
    End Sub
    ''' <summary>
    ''' Calls the next ball: marks it on the board, shows it with the previous three balls and their
    ''' draw numbers, then advances GetOne. For example, with GetOne = 5, TextBox1 shows draw 5,
    ''' TextBox2/5 show draw 4, TextBox3/6 draw 3, TextBox4/7 draw 2, TextBox8 shows 5, and GetOne
    ''' becomes 6.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' After all 90 draws GetOne is 91, and further calls, including those from Timer1_Tick, do
        ' nothing.
        If GetOne > 90 Then Exit Sub
        ' Replacing the padded text with the bare number is what marks the ball as drawn in
        ' OrderArray.
        OrderArray.Item(NumberArray(GetOne)) = NumberArray(GetOne) 'added
        TextBox1.Text = NumberArray(GetOne)
        If GetOne > 1 Then
            TextBox2.Text = NumberArray(GetOne - 1)
            TextBox5.Text = GetOne - 1
        End If
        If GetOne > 2 Then
            TextBox3.Text = NumberArray(GetOne - 2)
            TextBox6.Text = GetOne - 2
        End If
        If GetOne > 3 Then
            TextBox4.Text = NumberArray(GetOne - 3)
            TextBox7.Text = GetOne - 3
        End If
        TextBox8.Text = GetOne
        GetOne += 1
        ' Starts the flashing of the called number in Timer3_Tick.
        Timer3.Start()
        FillDatagrid()
    End Sub
    ''' <summary>
    ''' Clears every TextBox placed directly on the form except the speed box TextBox9; only
    ''' Me.Controls is walked, so controls inside containers are not reached.
    ''' </summary>
    Private Sub ResetTextBoxes()
        Dim txtBox As Windows.Forms.Control
        Dim UR As String
        UR = TextBox17.Text  'save then restore users heading
        For Each txtBox In Controls
            If TypeOf txtBox Is Windows.Forms.TextBox And txtBox.Name <> "TextBox9" Then
                txtBox.Text = ""
            End If
        Next
        TextBox17.Text = UR
    End Sub
#End Region
#Region " UTILITIES "

    ''' <summary>
    ''' Also re-run from Button8_Click and Button9_Click with "A" as sender. Each run updates the
    ''' registry counter through UpdateKey and resets the game via Button1_Click, so leaving the
    ''' registration panel lowers the counter too.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Button1.Select()
        Label13.Hide()
        Label14.Hide()
        Timer2.Stop()
        Timer3.Enabled = True
        CheckBox1.Checked = True
        OnOff(False)
        ' AddKey must run before UpdateKey, which opens the subkey it creates; AddKey has no Try,
        ' so an exception there leaves Form1_Load.
        AddKey()
        Dim Version1 As Decimal = UpdateKey()
        Version1 = Val(Version1)
        Refresh()
        ' Turns the stored value into a mode figure. The 10.888 written by Register gives 9 ×
        ' 10000000 = 90000000, the full version; the first-run 1.8880015 gives about 15, the demo.
        ' Each run lowers the stored value by 0.0000003, which takes about 3 off this figure. If
        ' UpdateKey failed it returns nothing, and the figure becomes large and negative.
        Version1 = Int((Version1 - 1.888) * 10000000)
        Dim Version2 As Integer = Version1
        Label1.Text = RegText
        Button6.Hide()
        ' A figure below 100 means demo mode: demo caption, registration button and limited
        ' printing.
        If Version1 < 100 Then
            Label1.Text = DemoText
            Label12.Hide()
            Button6.Show()
            LimitPrint = True
        End If
        ' Passing a number as sender skips the confirmation in Button1_Click, so the board resets
        ' silently.
        Button1_Click(0, e)
        ' At zero or below, every game button is disabled and Timer2 blinks the caption; only the
        ' registration path remains.
        If Version1 <= 0 Then
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
            Button5.Enabled = False
            Label1.Text = MustRegNow
            Button6.Show()
            Button6.Select()
            LimitPrint = True
            Timer2.Start()
        Else
            Button1.Enabled = True
            Button2.Enabled = True
            Button3.Enabled = True
            Button4.Enabled = True
            Button5.Enabled = True
            LimitPrint = True
        End If
        ' Only a figure above 100 turns off limited printing; from 1 to 100 it stays on from the
        ' Else branch above.
        If Version1 > 100 Then LimitPrint = False
        ' Speed halves the stored Shell value, so the first-run "8" gives 4 seconds.
        TextBox9.Text = Speed()
        Label2.Text = "Please register JACK's BINGO by credit card (£14.99) & and an activation code will be issued. You can do this by going to www.evnenixuk.example/creditcard/sale.htm Registration is a one off payment allowing free updates when available"
        TextBox17.Text = "Put you message here, it will be printed on the cards"
        DataGrid1.BringToFront()
        DataGrid1.Show()
    End Sub
    ''' <summary>
    ''' Undoes the last call: GetOne steps back to that draw, its board entry gets its padding back,
    ''' and the display shifts so TextBox1 shows the draw before it. For example, after five calls
    ''' GetOne is 6; undo makes it 5, unmarks draw 5, shows draw 4 in TextBox1 with 4 in TextBox8,
    ''' and draws 3, 2 and 1 in the boxes below.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' There is nothing to undo before the first call.
        If GetOne <= 1 Then Exit Sub
        GetOne -= 1
        OrderArray.Item(NumberArray(GetOne)) = " " & NumberArray(GetOne) & " "
        If GetOne <= 1 Then
            TextBox1.Text = ""
            TextBox5.Text = ""
        End If
        If GetOne > 1 Then
            TextBox1.Text = NumberArray(GetOne - 1)
            TextBox8.Text = GetOne - 1
        Else
            TextBox1.Text = ""
            TextBox8.Text = ""
        End If
        If GetOne > 2 Then
            TextBox2.Text = NumberArray(GetOne - 2)
            TextBox5.Text = GetOne - 2
        Else
            TextBox2.Text = ""
            TextBox5.Text = ""
        End If
        If GetOne > 3 Then
            TextBox3.Text = NumberArray(GetOne - 3)
            TextBox6.Text = GetOne - 3
        Else
            TextBox3.Text = ""
            TextBox6.Text = ""
        End If
        If GetOne > 4 Then
            TextBox4.Text = NumberArray(GetOne - 4)
            TextBox7.Text = GetOne - 4
        Else
            TextBox4.Text = ""
            TextBox7.Text = ""
        End If
        ' Flashing stops and the text returns to black because the number shown is no longer the
        ' newest call.
        Timer3.Stop()
        TextBox1.ForeColor = Color.Black
        FillDatagrid()
        Button2.Select()
    End Sub
    ''' <summary>
    ''' Starts automatic calling: Timer1 ticks every second, and Timer1_Tick calls a ball every
    ''' TextBox9 seconds. Reset, undo and the speed controls stay disabled until Button5_Click.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' TextBox9 must hold a number other than 0 here; anything else starts nothing.
        If TextBox9.Text = "" Then Exit Sub
        ' OrElse makes the numeric check run first, so non-numeric text never reaches the
        ' comparison with 0.
        If Not IsNumeric(TextBox9.Text) OrElse TextBox9.Text = 0 Then Exit Sub
        Ticks = 0
        Timer1.Interval = 1000
        Timer1.Start()
        TextBox10.Text = TextBox9.Text
        TextBox9.Enabled = False
        Button10.Enabled = False
        Button3.Enabled = False
        Button1.Enabled = False
        Timer3.Start()
        Button2.Select()
    End Sub
    ''' <summary>
    ''' Counts whole seconds and calls a ball when the count reaches the speed, showing the seconds
    ''' left in TextBox10. For example, at speed 4, ticks 1 to 3 show 3, 2 and 1; tick 4 calls a
    ''' ball, resets Ticks and shows 4.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Ticks += 1
        ' The TextBox9 text is converted to a number for this comparison; Button4_Click checked it
        ' as numeric and disabled the box while the timer runs.
        If Ticks >= TextBox9.Text Then
            Button2_Click(1, e)
            Ticks = 0
        End If
        TextBox10.Text = TextBox9.Text - Ticks
    End Sub

    ''' <summary>
    ''' Stops automatic calling and the flashing and re-enables what Button4_Click disabled;
    ''' Button1_Click calls it before every reset.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Timer1.Stop()
        TextBox10.Text = ""
        TextBox9.Enabled = True
        Button10.Enabled = True
        Button3.Enabled = True
        Button1.Enabled = True
        Timer3.Stop()
        TextBox1.ForeColor = Color.Black
        Button2.Select()
    End Sub

    ''' <summary>
    ''' Opens HKLM\SOFTWARE for writing and creates the Windows 95 subkey, or opens it if it already
    ''' exists, so the other registry methods find it. Writing under LocalMachine needs rights to
    ''' that hive.
    ''' </summary>
    Private Sub AddKey()
        Dim KeyRead As Microsoft.Win32.RegistryKey
        KeyRead = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        KeyRead.CreateSubKey("Windows 95")
        KeyRead.Close()
    End Sub

    ''' <summary>
    ''' Returns the stored Version value, untyped, after updating it. On the first run (Version
    ''' missing, read as 0) it writes 1.8880015 and Shell "8"; on every later call it subtracts
    ''' 0.0000003 and writes the result back. It also rewrites several fixed values on each call.
    ''' Any exception leaves the return value empty.
    ''' </summary>
    Private Function UpdateKey()
        Dim Today As Long
        Dim CheatToday As Long
        Dim a As Long
        Dim Vers As Double
        Dim KeyRead As Microsoft.Win32.RegistryKey
        a = 864000000000
        Today = DateAndTime.Today.Ticks
        CheatToday = Today / a
        Vers = 1.8880015
        Try
            KeyRead = Microsoft.Win32.Registry.LocalMachine.OpenSubKey _
                      ("Software\Windows 95", True)
            KeyRead.SetValue("Migration", "Priority")
            KeyRead.SetValue("Rollback", "Win 95")
            ' GetValue returns the default 0.0 when Version is absent; a stored value is converted
            ' to Decimal here.
            Dim Registered As Decimal = KeyRead.GetValue("Version", 0.0)
            If Registered = 0 Then
                KeyRead.SetValue("Shell", "8")
                KeyRead.SetValue("Version", Vers)
                Registered = Vers
            Else
                Registered = Registered - 0.0000003
                KeyRead.SetValue("Version", Registered)
            End If
            KeyRead.SetValue("InhibitRun", "True")
            KeyRead.SetValue("VGAMode", "640,480")
            UpdateKey = Registered
            KeyRead.Close()
        Catch
            If Not KeyRead Is Nothing Then KeyRead.Close()
        End Try
    End Function

    Private Sub DeleteKey()
        Dim KeyRead As Microsoft.Win32.RegistryKey
        Try
            KeyRead = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software", True)
            KeyRead.DeleteSubKey("Windows 95", True)
            KeyRead.Close()
            MsgBox("Deleted subkey MyApp")
        Catch
            If Not KeyRead Is Nothing Then KeyRead.Close()
            MsgBox("Not Found")
        End Try
    End Sub

    ''' <summary>
    ''' Reads one named value from the first mail account under the current user's Internet Account
    ''' Manager key; if the key is missing, the GetValue call throws and the result is the empty
    ''' string.
    ''' </summary>
    Private Function ReadSMTP(ByVal ValueName As String)
        Dim KeyRead As Microsoft.Win32.RegistryKey
        Try
            KeyRead = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Internet Account Manager\Accounts\00000001", True)
            Dim SMTP As String = KeyRead.GetValue(ValueName)
            KeyRead.Close()
            ReadSMTP = SMTP
        Catch
            If Not KeyRead Is Nothing Then KeyRead.Close()
            ReadSMTP = ""
        End Try
    End Function


    ''' <summary>
    ''' Stores 10.888 as Version, which Form1_Load turns into a figure far above 100, the full
    ''' version. Returns no value.
    ''' </summary>
    Private Function Register()
        Dim KeyRead As Microsoft.Win32.RegistryKey
        Dim Vers As Decimal = 10.888
        Try
            KeyRead = Microsoft.Win32.Registry.LocalMachine.OpenSubKey _
                      ("Software\Windows 95", True)
            KeyRead.SetValue("Version", Vers)
            KeyRead.Close()
        Catch
            If Not KeyRead Is Nothing Then KeyRead.Close()
        End Try
    End Function


    ''' <summary>
    ''' Reads the volume serial stored under the current user's Windows Media key and returns its
    ''' absolute value, so a DWORD read as a negative Integer still gives a positive number; a
    ''' missing value gives 0. Math.Abs of Integer.MinValue throws, and the Catch then also returns
    ''' 0.
    ''' </summary>
    Private Function ReadHDSerial()
        Dim KeyRead As Microsoft.Win32.RegistryKey
        Dim Serial As Integer
        Try
            KeyRead = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows Media\WMSDK\General", True)
            Serial = KeyRead.GetValue("VolumeSerialNumber", 0)
            KeyRead.Close()
            ReadHDSerial = Math.Abs(Serial)
        Catch
            If Not KeyRead Is Nothing Then KeyRead.Close()
            ReadHDSerial = 0
        End Try
    End Function

    ''' <summary>
    ''' Returns the stored Shell value halved, as the calling speed in seconds, or 0 when the key
    ''' cannot be read. The / operator gives a Double, so an odd stored value gives a half second;
    ''' for example, 7 gives 3.5.
    ''' </summary>
    Private Function Speed()
        Dim KeyRead As Microsoft.Win32.RegistryKey
        Try
            KeyRead = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Windows 95", True)
            Dim Shell As Integer = KeyRead.GetValue("Shell", 0)
            KeyRead.Close()
            Speed = Shell / 2
        Catch
            If Not KeyRead Is Nothing Then KeyRead.Close()
            Speed = 0
        End Try
    End Function

    ''' <summary>
    ''' Saves the speed doubled, matching the halving in Speed; for example, 5 seconds is stored as
    ''' 10. Failures are ignored.
    ''' </summary>
    Private Sub SpeedCH()
        Dim KeyRead As Microsoft.Win32.RegistryKey
        Try
            KeyRead = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Windows 95", True)
            KeyRead.SetValue("Shell", TextBox9.Text * 2)
            KeyRead.Close()
        Catch
            If Not KeyRead Is Nothing Then KeyRead.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Echoes the last key typed into TextBox11, which OnOff(False) hides.
    ''' </summary>
    Private Sub Form1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        TextBox11.Text = e.KeyChar
    End Sub
#End Region
#Region "E-Mail Registration"
    ''' <summary>
    ''' Opens the registration panel in place of the board and fills in the serial, the mail address
    ''' and the SMTP server read from the registry. The serial shown in Label11 is the ReadHDSerial
    ''' value with "E188" appended, the same value that Button8_Click checks against.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        DataGrid1.Hide()
        Try
            OnOff(True)
            Label11.Text = ReadHDSerial()
            Label11.Text = Label11.Text & "E188"
            Dim YourAddress As String = ReadSMTP("SMTP Email Address")
            TextBox12.Text = YourAddress
            Dim SmtpServer As String = ReadSMTP("SMTP Server")
            ' Kept for Button7_Click, which passes it to SendEmailReg.
            YourSMTP = SmtpServer
            Label9.Text = "SMTP= " & SmtpServer
        Catch exp As Exception
            Label9.Text = "SMTP not found"
        End Try
    End Sub
    ''' <summary>
    ''' Sends the registration mail only when the name and the address each have at least three
    ''' non-blank characters, and the address typed in TextBox13 matches TextBox12, ignoring case
    ''' and surrounding spaces.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If TextBox14.Text.Trim.Length < 3 Or TextBox13.Text.Trim.Length < 3 Then _
            MsgBox("Name or E-mail error, please re-enter", MsgBoxStyle.Exclamation, "E-Mail?") : Exit Sub
        If TextBox12.Text.Trim.ToLower <> TextBox13.Text.Trim.ToLower Then _
            MsgBox("E-mail address error, please re-enter", MsgBoxStyle.Exclamation, "E-Mail?") : Exit Sub
        SendEmailReg(YourSMTP)
        Label14.Show()
    End Sub
    ''' <summary>
    ''' Connects to the given server, sends the name, registration number and serial to the address
    ''' in TextBox12, and reports the outcome in a message box. Only the Send result text "FAIL"
    ''' counts as failure.
    ''' </summary>
    Public Sub SendEmailReg(ByVal SmtpServer)
        Dim Mailer As GSMAILLib.Smtp = New GSMAILLib.SmtpClass
        Dim Retval
        Dim From As String
        Dim ToAddress As String
        Dim Subject As String
        Dim Message As String
        Try
            Dim Server As String = Trim(SmtpServer)
            ' Drops everything up to and including the first "@"; without an "@", InStr returns 0,
            ' and Mid from position 1 keeps the whole string.
            Server = Mid(Server, InStr(1, Server, "@") + 1)
            Mailer.Open(Server)
            From = "bingo_serial@evnenixuk.example"
            ToAddress = Trim(TextBox12.Text)
            Subject = "Bingo ACTIVATION from " & TextBox14.Text
            Message = "E-MAIL= " & ToAddress & vbLf & "NAME= " & TextBox14.Text & vbLf & "REG NUMBER= " & TextBox15.Text & vbLf & "SERIAL NUMBER= " & Label11.Text
            Retval = Mailer.Send(From, ToAddress, Subject, Message)
            If Retval = "FAIL" Then
                MsgBox("An error occured we did not receive your details, please send SERIAL NUMBER, REGISTRATION NUMBER AND NAME via E-mail to bingo@evnenixuk.example", _
                MsgBoxStyle.Critical, "E-mail NOT received")
            Else
                MsgBox("Your details have been sent, you will receive an E-mail with activation code", vbInformation, "E-mail SENT OK")
            End If
            Mailer.Close() ' must always close the g-smail object
        Catch
            ' The mail object is closed on the failure path as well, before the user is told.
            Mailer.Close()
            MsgBox("An error occured we did not receive your details, please send SERIAL NUMBER, REGISTRATION NUMBER AND NAME via E-mail to bingo@evnenixuk.example", _
                                              MsgBoxStyle.Critical, "E-mail NOT received")
        End Try
    End Sub
#End Region
#Region "ShowHideReg"
    ''' <summary>
    ''' Shows (True) or hides (False) the registration panel's labels, text boxes and buttons as a
    ''' group. Showing also hides Label12; hiding also hides TextBox11. Label1, the mode caption,
    ''' stays visible either way.
    ''' </summary>
    Private Sub OnOff(ByVal Show As Boolean)
        If Show = True Then
            Label2.Show()
            Label3.Show()
            Label4.Show()
            Label5.Show()
            Label6.Show()
            Label7.Show()
            Label8.Show()
            Label9.Show()
            Label10.Show()
            Label11.Show()
            Label12.Hide()
            TextBox12.Show()
            TextBox13.Show()
            TextBox14.Show()
            TextBox15.Show()
            TextBox16.Show()
            Button7.Show()
            Button8.Show()
            Button9.Show()
            Button12.Show()
        Else
            Label2.Hide()
            Label3.Hide()
            Label4.Hide()
            Label5.Hide()
            Label6.Hide()
            Label7.Hide()
            Label8.Hide()
            Label9.Hide()
            Label10.Hide()
            Label11.Hide()
            TextBox11.Hide()
            TextBox12.Hide()
            TextBox13.Hide()
            TextBox14.Hide()
            TextBox15.Hide()
            TextBox16.Hide()
            Button7.Hide()
            Button8.Hide()
            Button9.Hide()
            Button12.Hide()
        End If
        Label1.Show()
    End Sub
#End Region
#Region "Activations"
    ''' <summary>
    ''' Checks the activation code: the expected value is the volume serial plus 978, followed by
    ''' the characters "361.88", compared numerically with TextBox16. For example, serial 1000 gives
    ''' "1978" and then 1978361.88. A match stores the registered Version and reloads the form; any
    ''' other code hides the panel and ends the program.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If TextBox16.Text.Trim.Length < 3 Then Exit Sub
        Dim Reg As Integer = ReadHDSerial()
        Dim RegResult As String = Reg + 978
        ' The concatenated string is compared with the Double from Val, so it is converted to a
        ' number for the match; codes shorter than three characters were already rejected above.
        Select Case RegResult & "361.88"
            Case Val(TextBox16.Text)
                Register()
                Form1_Load("A", e)
            Case Else
                Button6.Enabled = False
                OnOff(False)
                MsgBox("WRONG REGISTRATION CODE ENTERED! You must restart program & try again.")
                ' Ends the process immediately, so the user must restart to try again.
                EndFailedReg()
        End Select
    End Sub
    ''' <summary>
    ''' Returns from the registration panel to the board; re-running Form1_Load hides the panel,
    ''' resets the game and updates the registry counter once more.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        DataGrid1.BringToFront()
        DataGrid1.Show()
        Form1_Load("A", e)
    End Sub
    Private Sub TextBox9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.TextChanged
    End Sub
    ''' <summary>
    ''' Accepts and stores a speed of 1 to 10 seconds; anything else, including non-numeric text
    ''' that Val reads as 0, puts 3 back in the box without saving.
    ''' </summary>
    Private Sub Button10_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        If Val(TextBox9.Text) < 1 Or Val(TextBox9.Text) > 10 Then MsgBox("Speed can only be set between 1-10 sec!", MsgBoxStyle.Exclamation) : TextBox9.Text = 3 : Exit Sub
        SpeedCH()
        Button2.Select()
    End Sub

#End Region
#Region "PRINTING"
    ''' <summary>
    ''' Prints one freshly generated strip per sheet. The first TestPrint shows the print dialog and
    ''' stores the chosen copy count in Label13, and the loop stops once Ff reaches that count, at
    ''' most 100. Cancelling the dialog leaves Label13 at 1, so the loop ends after the first pass.
    ''' </summary>
    Private Sub Print_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print_Button.Click
        If MessageBox.Show("Do you want to PRINT you BINGO CARDS Now?", "Print BINGO", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
        ' A cancelled InputBox returns an empty string, which the next check catches.
        Dim NoCa As String = InputBox("How Many Cards per sheet 1-6?", "CARDS/SHEET", 6, -1, -1)
        If NoCa.Trim.Length = 0 Then Exit Sub
        If Val(NoCa) < 1 Or Val(NoCa) > 6 Then Exit Sub
        CardsPerSheet = NoCa
        Label13.Text = 1
        PrintingFlag = False
        For Ff As Short = 1 To 100
            DoCards()
            TestPrint()
            If Ff >= Label13.Text Then Exit For
        Next
    End Sub
    ''' <summary>
    ''' Sends the current CardsReal strip to a new printer object. The dialog is shown only for the
    ''' first sheet of a job; later sheets reuse PrintDialog1's printer settings.
    ''' </summary>
    Private Sub TestPrint()
        Dim print_ret As DialogResult
        If Not PrintingFlag Then
            'set to false so that the user can't print a selection and
            'can't print the entire document
            PrintDialog1.AllowSomePages = False
            PrintDialog1.AllowPrintToFile = False
            PrintDialog1.ShowHelp = False
            'print options for the current document
            PrintDialog1.Document = PrintDocument1

            print_ret = PrintDialog1.ShowDialog

            If print_ret = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            Else
                PrintingFlag = True
                ' Print_Button_Click reads this back as the number of sheets to generate.
                Label13.Text = PrintDialog1.PrinterSettings.Copies
            End If
        End If
        HeaderStr = TextBox17.Text
        ' Each strip gets a new printer, so the lines added below are not added to the last strip's.
        myPrinter = New PlainVanillaTextPrinter
        With myPrinter
            .NameOfPrinter = PrintDialog1.PrinterSettings.PrinterName
            .RemoveCR = True
            .UseBanner = True
            .UseBorder = True
            .Banner = HeaderStr
            .UseFooter = True
            .MarginTop = 40
            .MarginBottom = 70
            .MarginLeft = 50
            .MarginRight = 30
            .TextOffset = 30
            .WordWrap = True
            .AddLine(" ")
            ' In demo mode a notice block is added before the card data, and LimitPrint is also
            ' passed on through Bingo.
            If LimitPrint Then
                For Zz = 1 To 10
                    .AddLine(" ")
                Next
                .AddLine("                DEMO VERSION")
                .AddLine(" ")
                .AddLine("                FULL PRINTOUT ")
                .AddLine(" ")
                .AddLine("               WHEN REGISTERED")
                .AddLine(" ")
                .AddLine(" (c)2005  Evnenix(uk) ltd 01632 960000")
            End If
            .Bingo(LimitPrint)
            PrStr = ""

            ' Flattens the first CardsPerSheet tickets into one comma-terminated list: ticket by
            ' ticket, row by row, nine columns per row, with blanks as 0. For example,
            ' CardsPerSheet 2 gives 2 × 3 × 9 = 54 values. It uses the shared Ww, Zz and Qq
            ' fields, so DoCards must have finished.
            For Ww = 1 To CardsPerSheet
                For Zz = 1 To 3
                    For Qq = 1 To 9
                        PrStr = PrStr & CardsReal(Zz, Ww, Qq) & ","
                    Next Qq
                Next Zz
            Next Ww
            .Cards(CardsPerSheet)
            .DataToPrint(PrStr)
            .Print()
        End With
    End Sub
#End Region
#Region "PRINT CARDS"
    ''' <summary>
    ''' Builds a strip of six tickets holding 1 to 90 once each, with five numbers on every row,
    ''' repeating the whole build until the checks at the end pass. Each FillCard call rewrites all
    ''' 18 cells of its column, so a retry starts from scratch without clearing CardsReal. Column 1
    ''' gets the 9 numbers 1-9, columns 2-8 get 10 each, and column 9 gets the 11 numbers 80-90.
    ''' </summary>
    Public Sub DoCards()
        FailedFlag = True
        While FailedFlag
            Range1 = 1
            Range2 = 9
            FillCard(Range1, Range2)
            Range1 = 10
            Range2 = 19
            FillCard(Range1, Range2)
            Range1 = 20
            Range2 = 29
            FillCard(Range1, Range2)
            Range1 = 30
            Range2 = 39
            FillCard(Range1, Range2)
            Range1 = 40
            Range2 = 49
            FillCard(Range1, Range2)
            Range1 = 50
            Range2 = 59
            FillCard(Range1, Range2)
            Range1 = 60
            Range2 = 69
            FillCard(Range1, Range2)
            Range1 = 70
            Range2 = 79
            FillCard(Range1, Range2)
            Range1 = 80
            Range2 = 90
            FillCard(Range1, Range2)
            ' END OF FILLCARDS
            SurplusArray.Clear()
            'COUNT HOW MANY IN WHOLE CARD EACH ROW
            For Hh = 1 To 6   ' ROW
                ' Any ticket holding more than 15 numbers gives up the surplus to SurplusArray,
                ' in row then column order.
                Cnt = 0
                For Zz = 1 To 3
                    For Ww = 1 To 9
                        If CardsReal(Zz, Hh, Ww) > 0 Then
                            Cnt += 1
                            If Cnt > 15 Then
                                SurplusArray.Add(CardsReal(Zz, Hh, Ww))
                                CardsReal(Zz, Hh, Ww) = 0
                            End If
                        End If
                    Next
                Next
            Next
            ' Tops up every ticket holding fewer than 15 numbers from the front of SurplusArray.
            ' It starts at row 3 and moves up one row, never back down, each time the target cell
            ' is taken; a number that does not fit goes to the back of the list, and that attempt
            ' is not counted. Once row 1 has also been tried, the ticket is left short and the
            ' final checks reject the strip.
            For Hh = 1 To 6   ' ROW
                Cnt = 0
                For Zz = 1 To 3
                    For Ww = 1 To 9
                        If CardsReal(Zz, Hh, Ww) > 0 Then
                            Cnt += 1
                        End If
                    Next
                Next
                If Cnt < 15 Then
                    Lp = 15 - Cnt
                    Tt = 3
                    While Lp > 0
                        If Tt < 1 Then
                            FailedFlag = True
                            Exit While
                        End If
                        Lp -= 1 'LOOP COUNT
                        '  BELOW IS TO RE-ADD REMOVED NUMBERS
                        Qq = SurplusArray(0)  'get number for alocation
                        ' The column follows from the decade: 45 gives Int(4.5) + 1 = 5, 9 gives
                        ' column 1, and 90 gives 10, which is clamped to column 9.
                        QqInt = Int(Qq / 10) + 1
                        If QqInt = 0 Then QqInt = 1
                        If QqInt = 10 Then QqInt = 9
                        If CardsReal(Tt, Hh, QqInt) = 0 Then 'if empty add
                            CardsReal(Tt, Hh, QqInt) = Qq
                            SurplusArray.RemoveAt(0)
                        Else
                            SurplusArray.Add(Qq)
                            SurplusArray.RemoveAt(0)
                            Lp += 1
                            Tt -= 1
                        End If
                    End While
                    If Not FailedFlag Then Exit Sub
                End If
            Next Hh
            ' SortCard orders each column of each ticket with blanks pushed down, which can
            ' unbalance the rows; Five then moves numbers between rows, and SortCard2 restores
            ' ascending order without moving blanks.
            For Ww = 1 To 9
                SortCard(Ww)
            Next Ww
            For Ww = 1 To 6
                Five(Ww)
            Next Ww
            For Ww = 1 To 9
                SortCard2(Ww)
            Next Ww
            ' CHECK FIVE SECTION HERE
            For Ww = 1 To 90
                TestArray(Ww) = 0
            Next
            ' Counts each row as it collects its numbers into TestArray; any row without exactly
            ' five numbers fails the strip.
            Cnt = 0
            Tt = 0
            For Ww = 1 To 6
                For Zz = 1 To 3
                    For Qq = 1 To 9
                        If CardsReal(Zz, Ww, Qq) > 0 Then
                            Cnt += 1
                            Tt += 1
                            TestArray(Tt) = CardsReal(Zz, Ww, Qq)
                        End If
                    Next Qq
                    If Cnt <> 5 Then FailedFlag = True
                    Cnt = 0
                Next Zz
            Next Ww
            ' An empty slot means fewer than 90 numbers were found.
            For Ww = 1 To 90
                If TestArray(Ww) = 0 Then
                    FailedFlag = True
                End If
            Next Ww
            For Ww = 1 To 90
                Testing(Ww) = 0
            Next Ww

            ' Marks each collected number by value; a number still unmarked below means another
            ' number appears twice. Zero entries only write slot 0, which is not checked.
            For Ww = 1 To 90
                Testing(TestArray(Ww)) = TestArray(Ww)
            Next Ww
            For Ww = 1 To 90
                If Testing(Ww) = 0 Then
                    FailedFlag = True
                End If
            Next Ww
        End While
    End Sub
    ''' <summary>
    ''' Puts the numbers within one column of every ticket in ascending order from top to bottom
    ''' while keeping blank cells where they are, so the row counts set by Five stay intact. Found
    ''' counts the non-blank cells seen, while Lower and Higher track the smallest and largest.
    ''' </summary>
    Private Sub SortCard2(ByVal SelectC As Short)
        Dim Found As Short
        Dim Value As Short
        Dim Higher, Middle, Lower As Short
        Dim Cards(3) As Short
        For Card As Short = 1 To 6
            Found = 0
            For Row As Short = 1 To 3
                Value = CardsReal(Row, Card, SelectC)
                Cards(Row) = Value
                If Found = 2 And Value > 0 Then
                    If Value > Higher Then Middle = Higher : Higher = Value
                    If Value < Lower Then Middle = Lower : Lower = Value
                    Found = 3
                End If
                If Found = 1 And Value > 0 Then
                    If Value > Higher Then Higher = Value
                    If Value < Lower Then Lower = Value
                    Found = 2
                End If
                If Found = 0 And Value > 0 Then
                    Higher = Value
                    Lower = Value
                    Found = 1
                End If
            Next Row
            ' With three values, rows 1 to 3 receive Lower, Middle and Higher.
            If Found = 3 Then
                CardsReal(1, Card, SelectC) = Lower
                CardsReal(2, Card, SelectC) = Middle
                CardsReal(3, Card, SelectC) = Higher
            End If
            ' With two values, the smaller goes to the first occupied cell and the larger to the
            ' second; for example, rows (30, blank, 25) become (25, blank, 30).
            If Found = 2 Then
                If CardsReal(1, Card, SelectC) > 0 Then
                    CardsReal(1, Card, SelectC) = Lower
                    If CardsReal(2, Card, SelectC) > 0 Then CardsReal(2, Card, SelectC) = Higher Else CardsReal(3, Card, SelectC) = Higher
                Else
                    CardsReal(2, Card, SelectC) = Lower
                    CardsReal(3, Card, SelectC) = Higher
                End If
            End If
            ' A single value stays in its cell.
            If Found = 1 Then
                If CardsReal(1, Card, SelectC) > 0 Then CardsReal(1, Card, SelectC) = Higher
                If CardsReal(2, Card, SelectC) > 0 Then CardsReal(2, Card, SelectC) = Higher
                If CardsReal(3, Card, SelectC) > 0 Then CardsReal(3, Card, SelectC) = Higher
            End If
        Next Card
    End Sub
    ''' <summary>
    ''' Moves numbers between rows of one ticket, always within the same column so each number keeps
    ''' its column, until rows one and three both hold five. Each pass recounts the rows, picks at
    ''' random which move rule to try first and makes at most one move. After 1000 passes it sets
    ''' FailedFlag and gives up so that DoCards rebuilds the strip; on success it clears FailedFlag.
    ''' </summary>
    Private Sub Five(ByVal Ticket As Short)
        Dim One, Two, Three As Short
        Dim Looping As Integer
        Dim Slot As Short
        While One <> 5 Or Three <> 5 Or Three <> 5
            One = 0 : Two = 0 : Three = 0
            For Col As Short = 1 To 9
                If CardsReal(1, Ticket, Col) > 0 Then One += 1
                If CardsReal(2, Ticket, Col) > 0 Then Two += 1
                If CardsReal(3, Ticket, Col) > 0 Then Three += 1
            Next
            ' 0 starts at R2 and so can try every rule; 1 to 5 skip the earlier rules; 6 jumps
            ' straight to R8 and makes no move this pass.
            Select Case GetRandomNumber(0, 6)
                Case 0
                Case 1
                    GoTo R3
                Case 2
                    GoTo R4
                Case 3
                    GoTo R5
                Case 4
                    GoTo R6
                Case 5
                    GoTo R7
                Case 6
                    GoTo R8
            End Select
' Each rule moves a number from a row holding more than five to one holding fewer. It scans only
' columns 1, 3, 5, 7 and 9 and takes the first where the target cell is blank; if nothing moves,
' control falls through to the next rule.
R2:
            If One > 5 And Two < 5 Then
                For Slot = 1 To 9 Step 2
                    If CardsReal(1, Ticket, Slot) > 0 And CardsReal(2, Ticket, Slot) = 0 Then
                        CardsReal(2, Ticket, Slot) = CardsReal(1, Ticket, Slot)
                        CardsReal(1, Ticket, Slot) = 0
                        GoTo R8
                    End If
                Next Slot
            End If
R3:
            If One > 5 And Three < 5 Then
                For Slot = 1 To 9 Step 2
                    If CardsReal(1, Ticket, Slot) > 0 And CardsReal(3, Ticket, Slot) = 0 Then
                        CardsReal(3, Ticket, Slot) = CardsReal(1, Ticket, Slot)
                        CardsReal(1, Ticket, Slot) = 0
                        GoTo R8
                    End If
                Next Slot
            End If
R4:
            If Two > 5 And One < 5 Then
                For Slot = 1 To 9 Step 2
                    If CardsReal(2, Ticket, Slot) > 0 And CardsReal(1, Ticket, Slot) = 0 Then
                        CardsReal(1, Ticket, Slot) = CardsReal(2, Ticket, Slot)
                        CardsReal(2, Ticket, Slot) = 0
                        GoTo R8
                    End If
                Next Slot
            End If
R5:
            If Two > 5 And Three < 5 Then
                For Slot = 1 To 9 Step 2
                    If CardsReal(2, Ticket, Slot) > 0 And CardsReal(3, Ticket, Slot) = 0 Then
                        CardsReal(3, Ticket, Slot) = CardsReal(2, Ticket, Slot)
                        CardsReal(2, Ticket, Slot) = 0
                        GoTo R8
                    End If
                Next Slot
            End If
R6:
            If Three > 5 And Two < 5 Then
                For Slot = 1 To 9 Step 2
                    If CardsReal(3, Ticket, Slot) > 0 And CardsReal(2, Ticket, Slot) = 0 Then
                        CardsReal(2, Ticket, Slot) = CardsReal(3, Ticket, Slot)
                        CardsReal(3, Ticket, Slot) = 0
                        GoTo R8
                    End If
                Next Slot
            End If
R7:

            If Three > 5 And One < 5 Then
                For Slot = 1 To 9 Step 2
                    If CardsReal(3, Ticket, Slot) > 0 And CardsReal(1, Ticket, Slot) = 0 Then
                        CardsReal(1, Ticket, Slot) = CardsReal(3, Ticket, Slot)
                        CardsReal(3, Ticket, Slot) = 0
                        Exit For
                    End If
                Next Slot
            End If

R8:
            Looping += 1
            ' The cap stops a ticket that cannot be balanced through the odd columns from looping
            ' forever.
            If Looping > 1000 Then FailedFlag = True : Exit Sub
        End While
        FailedFlag = False
    End Sub
    ''' <summary>
    ''' Deals the numbers StartN to EndN across one column of all six tickets. The shuffled numbers
    ''' go into Temp: the first seven into slots 0 to 6, the rest into random free slots 7 to 17.
    ''' Slots 0-5, 6-11 and 12-17 then fill rows First, Second and Third of tickets 1 to 6, so the
    ''' First row gets a number on every ticket, and unused slots become blanks.
    ''' </summary>
    Private Sub FillCard(ByVal StartN As Short, ByVal EndN As Short)
        Dim First, Second, Third, Line, Index, Tmp, Column As Short
        Dim Numbers As New ArrayList
        Dim Temp(19) As Short

        ' StartN 1 gives Int(1.1) = 1, 10 gives 2, and 80 gives 9.
        Column = Int(StartN / 10 + 1)
        Numbers = FillArray(StartN, EndN)
        For Index = 0 To EndN - StartN
            If Index >= 7 Then GoTo TryAgain
            Temp(Index) = Numbers(Index)
            Continue For
TryAgain:
            ' Slots 7 to 17 give 11 places for at most four remaining numbers (in the 80-90
            ' range), so a free slot is always found.
            Tmp = GetRandomNumber(7, 17)
            If Temp(Tmp) <> 0 Then GoTo TryAgain
            Temp(Tmp) = Numbers(Index)
        Next
        ' Picks one of the six orders of rows 1-3, so the physical row that receives the full set
        ' of six varies.
        Line = GetRandomNumber(1, 6)
        If Line = 1 Then
            First = 1 : Second = 2 : Third = 3
        End If
        If Line = 2 Then
            First = 1 : Second = 3 : Third = 2
        End If
        If Line = 3 Then
            First = 2 : Second = 1 : Third = 3
        End If
        If Line = 4 Then
            First = 2 : Second = 3 : Third = 1
        End If
        If Line = 5 Then
            First = 3 : Second = 2 : Third = 1
        End If
        If Line = 6 Then
            First = 3 : Second = 1 : Third = 2
        End If
        Index = 0
        Select Case First
            Case First
                For Cnt As Short = 1 To 6
                    CardsReal(First, Cnt, Column) = Temp(Index)
                    Index += 1
                Next Cnt
        End Select
        Select Case Second 'SECOND ROW PICK FROM 2ND HALF OF TEMP
            Case Second
                For Cnt As Short = 1 To 6
                    CardsReal(Second, Cnt, Column) = Temp(Index)
                    Index += 1
                Next Cnt
        End Select
        Select Case Third  'THIRD ROW PICK FROM FINAL 3RD IN TEMP
            Case Third
                For Cnt As Short = 1 To 6
                    CardsReal(Third, Cnt, Column) = Temp(Index)
                    Index += 1
                Next Cnt
        End Select
    End Sub
    ''' <summary>
    ''' Sorts one column of every ticket in ascending order with blanks moved to the bottom: blanks
    ''' become 99 for the sort and 0 again afterwards. For example, (0, 15, 12) becomes (12, 15, 0).
    ''' </summary>
    Private Sub SortCard(ByVal SelectC As Short)
        Dim Index As Short
        Dim Column As New ArrayList
        For Cnt As Short = 1 To 6
            Column.Clear()
            For Index = 1 To 3
                If CardsReal(Index, Cnt, SelectC) = 0 Then CardsReal(Index, Cnt, SelectC) = 99
                Column.Add(CardsReal(Index, Cnt, SelectC))
            Next
            Column.Sort()
            For Index = 1 To 3
                If Column(Index - 1) = 99 Then Column(Index - 1) = 0
                CardsReal(Index, Cnt, SelectC) = Column(Index - 1)
            Next
        Next
    End Sub
    Private Sub SwapSort(ByVal SelectC As Short)
        Dim Index As Short
        Dim Column As New ArrayList
        For Cnt As Short = 1 To 6
            Column.Clear()
            For Index = 1 To 3
                If CardsReal(Index, Cnt, SelectC) = 0 Then CardsReal(Index, Cnt, SelectC) = 99
                Column.Add(CardsReal(Index, Cnt, SelectC))
            Next
            Column.Sort()
            For Index = 1 To 3
                If Column(Index - 1) = 99 Then Column(Index - 1) = 0
                CardsReal(Index, Cnt, SelectC) = Column(Index - 1)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Returns every number from Small to Large once, in random order, by drawing until each has
    ''' been seen; for example, 80 to 90 returns 11 numbers. Seen is indexed by number, so Large
    ''' must not exceed 90.
    ''' </summary>
    Private Function FillArray(ByVal Small As Short, ByVal Large As Short)
        Dim NumberA As New ArrayList
        Dim Seen(90) As Short
        Dim Number As Short
        While 1
            Number = GetRandomNumber(Small, Large)
            If Seen(Number) = 0 Then
                Seen(Number) = Number
                NumberA.Add(Number)
                If NumberA.Count > Large - Small Then Return NumberA
            End If
        End While
    End Function
    ''' <summary>
    ''' Terminates the process straight away after a wrong activation code.
    ''' </summary>
    Private Sub EndFailedReg()
        End    'END APPLICATION
    End Sub
    ''' <summary>
    ''' Random.Next excludes its upper bound, so adding 1 makes High inclusive: (1, 6) returns 1 to
    ''' 6.
    ''' </summary>
    Private Function GetRandomNumber(Optional ByVal Low As Int32 = 1, Optional ByVal High As Int32 = 100) As Int32
        Return objRandom.Next(Low, High + 1)
    End Function
#End Region

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' End stops the process at once.
        If MsgBox("EXIT PROGRAM?", MsgBoxStyle.OkCancel, "EXIT PROGRAM?") = MsgBoxResult.Ok Then End
    End Sub
    ''' <summary>
    ''' Blinks the locked-mode caption by toggling Label1.Enabled on each tick; Form1_Load starts
    ''' this timer only when the figure is zero or below.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If Label1.Enabled = False Then
            Label1.Enabled = True
        Else
            Label1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Alternates the called number between black and yellow on each tick while CheckBox1 is
    ''' ticked, with FlashBlack holding the phase; when unticked, the number stays black.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        If CheckBox1.Checked Then
            If FlashBlack = False Then
                FlashBlack = True
                TextBox1.ForeColor = Color.Black
            Else
                TextBox1.ForeColor = Color.Yellow
                FlashBlack = False
            End If
        Else
            TextBox1.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Opens the sale page in the default browser through the shell.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        System.Diagnostics.Process.Start("http://www.evnenixuk.example/creditcard/sale.htm")
    End Sub
End Class
