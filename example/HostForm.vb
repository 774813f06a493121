' The example host: a form with a few address cards, wired as a host program does.
' Arguments: [modem port [line access code [speaker on: True]]]; without a port the cards show no dial buttons.
Public Class HostForm
    Inherits Form

    ''' <summary>
    ''' Cards in the order they were added; the count at each AddCard call places the new card, and
    ''' SelectCard and OnShown walk the whole list.
    ''' </summary>
    Private ReadOnly Cards As New List(Of AddressForm)
    ''' <summary>
    ''' Index 0 is taken as the modem port, 1 as the line access code and 2 as the speaker setting,
    ''' each only when present.
    ''' </summary>
    Private ReadOnly Args As String()

    Public Shared Sub Main(ByVal args As String())
        Application.Run(New HostForm(args))
    End Sub

    Public Sub New(ByVal args As String())
        Me.Args = args
        Text = "Address cards"
        ClientSize = New Size(670, 440)
        AddCard("1", "Ann Smith", "Smith Ltd", "5551234", "5554321", "5559999", "ann@example.com")
        AddCard("2", "Bob Jones", "Jones and Sons", "5556789", "", "", "bob@example.com")
        AddCard("3", "Carol White", "", "", "5552468", "", "")
    End Sub

    Private Sub AddCard(ByVal recNo As String, ByVal contact As String, ByVal company As String, ByVal mobile As String,
                        ByVal tel As String, ByVal fax As String, ByVal email As String)
        ' Cards fill two columns 330 pixels apart and rows 215 pixels apart; the third card has
        ' Count 2, so it sits at x 5 + 330 * 0 = 5 and y 5 + 215 * 1 = 220.
        Dim card As New AddressForm With {.Location = New Point(5 + 330 * (Cards.Count Mod 2), 5 + 215 * (Cards.Count \ 2)),
            .RecNo_Text = recNo, .Contact_Text = contact, .Company_Text = company, .Mobile_Text = mobile,
            .Tel_Text = tel, .Fax_Text = fax, .Email_Text = email,
            .SelBackColor = Color.Navy, .SelForeColor = Color.White, .DefBackColor = Color.Gainsboro,
            .DefForeColor = Color.Black, .HighlightColor = Color.LightYellow}
        If Args.Length > 0 Then card.ComPort = Args(0)
        If Args.Length > 1 Then card.LineAccessCode = Args(1)
        ' SpeakerOn takes the argument as text, unconverted.
        If Args.Length > 2 Then card.SpeakerOn = Args(2)
        ' Each lambda captures its own card, so a click on any card selects that card.
        AddHandler card.FormClicked, Sub() SelectCard(card)
        AddHandler card.FormDoubleClicked, Sub()
                                               ' ClearForm keeps RecNo, and DisplayButtons then
                                               ' redraws the buttons for the emptied fields.
                                               card.ClearForm()
                                               card.DisplayButtons()
                                           End Sub
        Cards.Add(card)
        Controls.Add(card)
    End Sub

    Private Sub SelectCard(ByVal selected As AddressForm)
        For Each card As AddressForm In Cards
            ' Exactly one card ends up selected and every other card is drawn unselected.
            If card Is selected Then card.SelForm() Else card.UnSelForm()
        Next
    End Sub

    ' The cards have loaded by now, and their Load has reset ModemPresent.
    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        For Each card As AddressForm In Cards
            ' A modem counts as present whenever a port argument was given; the cards are
            ' unselected before their buttons are drawn.
            card.ModemPresent = Args.Length > 0
            card.UnSelForm()
            card.DisplayButtons()
        Next
    End Sub
End Class
