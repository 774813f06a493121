''' <summary>
''' Tests AddressForm by placing a fresh card on a shown host form for each test and disposing the
''' host afterwards, so each test starts from whatever the card's Load leaves. Part finds the card's
''' child controls by name, Raise calls their protected click methods through reflection, and Fill
''' gives the card a full sample contact. The dial test starts a bash modem stub that creates a file
''' to serve as the port and echoes the commands it receives. Dial, Lines and WaitFor then poll that
''' output with a ten second limit while the card's modal "Dialing" boxes are open.
''' </summary>
Public Class AddressFormTests
    Implements IDisposable

    Private ReadOnly host As New Form
    Private ReadOnly card As New AddressForm

    Public Sub New()
        host.Controls.Add(card)
        ' Showing the host loads the card, which is the point at which its Load resets OptPerson
        ' and ModemPresent.
        host.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing the host also disposes the card and any card a test adds to it.
        host.Dispose()
    End Sub

    Private Function Part(ByVal name As String) As Control
        ' The name indexer returns Nothing for an unknown name, so a misspelt part fails at its
        ' first use.
        Return card.Controls(name)
    End Function

    ' Raises a protected event method (OnClick, OnDoubleClick) as a mouse on the part would.
    Private Sub Raise(ByVal name As String, ByVal handler As String)
        ' An empty name targets the card itself rather than one of its parts.
        Dim target As Control = If(name = "", card, Part(name))
        ' OnClick and OnDoubleClick are protected, hence the non-public lookup; invoking the base
        ' method still runs any override.
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
    End Sub

    Private Sub Fill()
        card.Contact_Text = "Ann Smith"
        card.Company_Text = "Smith Ltd"
        card.Mobile_Text = "5551234"
        card.Tel_Text = "5554321"
        card.Fax_Text = "5559999"
        card.Email_Text = "ann@example.com"
        card.RecNo_Text = "7"
    End Sub

    <Fact>
    Public Sub ShowsAContactWithTheButtonIcons()
        Fill()
        Assert.Equal({"Ann Smith", "Smith Ltd", "5551234", "5554321", "5559999", "ann@example.com", "7"},
                     {"Contact", "Company", "Mobile", "Tel", "Fax", "Email", "RecNo"}.Select(Function(n) Part(n).Text))
        Assert.False(Part("RecNo").Visible)
        ' The icon widths confirm that each button's image was loaded.
        Assert.Equal({14, 14, 16}, {"btEmail", "btMobile", "btTel"}.Select(Function(n) CType(Part(n), Button).Image.Width))
    End Sub

    <Fact>
    Public Sub ClearFormEmptiesTheTextsAndKeepsRecNo()
        Fill()
        card.ClearForm()
        Assert.All({"Contact", "Company", "Mobile", "Tel", "Fax", "Email"}, Sub(n) Assert.Equal("", Part(n).Text))
        Assert.Equal("7", card.RecNo_Text)
    End Sub

    <Fact>
    Public Sub SelFormShowsTheCardSelectedOnlyWithARecNo()
        card.SelBackColor = Color.Navy
        card.SelForeColor = Color.White
        card.RecNo_Text = ""
        card.SelForm()
        ' With an empty RecNo, SelForm does not apply the selection colours, and the card stays
        ' Gainsboro.
        Assert.Equal(Color.Gainsboro, card.BackColor)
        card.RecNo_Text = "7"
        card.SelForm()
        Assert.Equal({Color.Navy, Color.White, Color.Navy, Color.Navy},
                     {card.BackColor, card.ForeColor, card.PersonBackColor, card.CompanyBackColor})
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub UnSelFormHighlightsTheContactOrTheCompany(ByVal optPerson As Boolean)
        card.DefBackColor = Color.White
        card.DefForeColor = Color.Black
        card.HighlightColor = Color.Yellow
        card.OptPerson = optPerson
        card.UnSelForm()
        Assert.Equal({Color.White, Color.Black}, {card.BackColor, card.ForeColor})
        ' OptPerson True highlights Contact; False highlights Company, and the other field keeps
        ' DefBackColor.
        Assert.Equal(If(optPerson, Color.Yellow, Color.White), Part("Contact").BackColor)
        Assert.Equal(If(optPerson, Color.White, Color.Yellow), Part("Company").BackColor)
    End Sub

    <Theory>
    <InlineData(True, "5551234", "", "ann@example.com", True, False, True)>
    <InlineData(False, "5551234", "5554321", "", False, False, False)>
    Public Sub DisplayButtonsShowsTheButtonsThatApply(ByVal modem As Boolean, ByVal mobile As String, ByVal tel As String,
                                                      ByVal email As String, ParamArray shown As Boolean())
        card.Mobile_Text = mobile
        card.Tel_Text = tel
        card.Email_Text = email
        ' Expected visibility is listed in the order mobile, tel, email: an empty number hides its
        ' button, and without a modem the two dial buttons stay hidden.
        card.ModemPresent = modem
        card.DisplayButtons()
        Assert.Equal(shown, {"btMobile", "btTel", "btEmail"}.Select(Function(n) Part(n).Visible))
    End Sub

    <Fact>
    Public Sub LoadResetsOptPersonAndModemPresent()
        ' Both values are set before loading, so the assertions can only pass if Load overwrote
        ' them.
        Dim another As New AddressForm With {.OptPerson = False, .ModemPresent = True}
        host.Controls.Add(another)
        Assert.True(another.OptPerson)
        Assert.False(another.ModemPresent)
    End Sub

    <Fact>
    Public Sub ClicksOnTheCardAndItsLabelsTellTheHost()
        Dim clicks As Integer, doubleClicks As Integer
        AddHandler card.FormClicked, Sub() clicks += 1
        AddHandler card.FormDoubleClicked, Sub() doubleClicks += 1
        Raise("", "OnClick")
        Raise("lblCompany", "OnClick")
        Raise("Email", "OnClick")
        Raise("RecNo", "OnDoubleClick")
        Raise("lblTel", "OnDoubleClick")
        ' The card, lblCompany and Email give three clicks; the hidden RecNo and lblTel give two
        ' double-clicks.
        Assert.Equal({3, 2}, {clicks, doubleClicks})
    End Sub

    <Fact>
    Public Sub DialButtonsSendTheModemItsCommands()
        ' A unique temporary path serves as the port, so concurrent runs cannot share a stub.
        Dim port As String = Path.Combine(Path.GetTempPath(), "modem" & Guid.NewGuid().ToString("N"))
        Dim script As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "modem.sh")
        Dim modem As New Process With {.StartInfo = New ProcessStartInfo("bash", """" & script & """ " & port) With {
            .UseShellExecute = False, .RedirectStandardOutput = True}}
        Dim received As New List(Of String)
        AddHandler modem.OutputDataReceived, Sub(s, e)
                                                 SyncLock received
                                                     ' Output arrives on another thread, hence the lock;
                                                     ' Nothing equals "" in Visual Basic, so null lines
                                                     ' are skipped too.
                                                     If e.Data <> "" Then received.Add(e.Data.Trim())
                                                 End SyncLock
                                             End Sub
        modem.Start()
        modem.BeginOutputReadLine()
        Try
            ' ComPort is set only once the stub has created the port file.
            WaitFor(Function() File.Exists(port))
            Fill()
            card.ComPort = port
            card.LineAccessCode = "9"
            card.SpeakerOn = "True"
            card.ModemPresent = True
            card.DisplayButtons()
            Dim clicks As Integer
            AddHandler card.FormClicked, Sub() clicks += 1

            ' Speaker "True" sends ATM1, and the access code 9 is prefixed to the number, giving
            ' ATDT9 followed by 5551234.
            Assert.Equal({"ATM1", "ATDT95551234"}, Dial("btMobile", received))
            ' ATH0 arrives only after the box has been closed.
            Assert.Equal({"ATM1", "ATDT95551234", "ATH0"}, Lines(received, 3))
            received.Clear()
            ' Lowercase "true" gives ATM0, so the speaker setting is compared case-sensitively.
            card.SpeakerOn = "true"
            Assert.Equal({"ATM0", "ATDT95554321"}, Dial("btTel", received))
            Assert.Equal({"ATM0", "ATDT95554321", "ATH0"}, Lines(received, 3))
            ' Dial buttons must not raise FormClicked.
            Assert.Equal(0, clicks)
        Finally
            ' Killing the stub in Finally stops it outliving a failed assertion.
            modem.Kill()
        End Try
    End Sub

    ' Clicks a dial button and closes each "Dialing" box; returns what the modem had while the first was open.
    Private Function Dial(ByVal button As String, ByVal received As List(Of String)) As String()
        Dim whileOpen As String() = Nothing
        ' This Windows Forms timer ticks through the modal box's message loop while PerformClick
        ' is still blocked.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    Dim box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text = "Dialing")
                                    If box Is Nothing Then Return
                                    ' Only the first box is snapshotted, after waiting for two
                                    ' commands.
                                    If whileOpen Is Nothing Then whileOpen = Lines(received, 2)
                                    box.Close()
                                End Sub
        closer.Start()
        CType(Part(button), Button).PerformClick()
        ' Disposing the timer once the click returns stops later ticks from closing other forms.
        closer.Dispose()
        Return whileOpen
    End Function

    Private Shared Function Lines(ByVal received As List(Of String), ByVal count As Integer) As String()
        ' WaitFor returns at its deadline even when too few lines came, leaving the assertion to
        ' report the shortfall.
        WaitFor(Function() received.Count >= count)
        SyncLock received
            Return received.ToArray()
        End SyncLock
    End Function

    Private Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim deadline As Date = Date.Now.AddSeconds(10)
        ' Polls every 50 ms for up to ten seconds and never throws on timeout.
        While Not condition() AndAlso Date.Now < deadline
            Threading.Thread.Sleep(50)
        End While
    End Sub
End Class
