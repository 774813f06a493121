' Shows one address record as a card and lets its host react to clicks, set colours and dial
' numbers through a modem. The host fills the fields through the *_Text properties and calls
' DisplayButtons to show or hide the action buttons. It then calls SelForm or UnSelForm to paint
' the selection state, using colour fields it must assign beforehand. Clicks and double-clicks on
' the form and its child controls are forwarded to the host as FormClicked and FormDoubleClicked.
' Dialing opens the port named by ComPort, sends AT commands built from SpeakerOn and
' LineAccessCode, waits on a message box, then hangs up.
Imports System.IO.Ports

Public Class AddressForm

        ''' <summary>
        ''' The Load handler sets this to True, and UnSelForm reads it to decide whether Contact or
        ''' Company gets HighlightColor.
        ''' </summary>
        Public OptPerson As Boolean  ' is highlighted(ie. True - contact name else company name)

        ''' <summary>
        ''' These colours stay at their default (Color.Empty) until the host assigns them, and
        ''' SelForm and UnSelForm apply them as they are.
        ''' </summary>
        Public SelBackColor As Color
        Public SelForeColor As Color
        Public DefBackColor As Color
        Public DefForeColor As Color
        Public HighlightColor As Color
        ''' <summary>
        ''' The Load handler resets this to False, so the host must set it after the form loads for
        ''' the dial buttons to appear.
        ''' </summary>
        Public ModemPresent As Boolean
        Private ComPortNo As String
        Public Event FormClicked()

        Public Event FormDoubleClicked()
        Private LineAC As String
        ''' <summary>
        ''' DialNumber compares this with the exact string "True". Any other value, including
        ''' Nothing, selects speaker off (ATM0).
        ''' </summary>
        Private Speaker As String

        Public Property SpeakerOn() As String
            Get
                Return Speaker
            End Get
            Set(ByVal value As String)
                Speaker = value
            End Set
        End Property
        Public Property Contact_Text() As String
            Get
                Return Contact.Text
            End Get
            Set(ByVal value As String)
                Contact.Text = value
            End Set
        End Property
        Public Property Company_Text() As String
            Get
                Return Company.Text
            End Get
            Set(ByVal value As String)
                Company.Text = value
            End Set
        End Property

        Public Property Mobile_Text() As String
            Get
                Return Mobile.Text
            End Get
            Set(ByVal value As String)
                Mobile.Text = value
            End Set
        End Property

        Public Property Tel_Text() As String
            Get
                Return Tel.Text
            End Get
            Set(ByVal value As String)
                Tel.Text = value
            End Set
        End Property

        Public Property Fax_Text() As String
            Get
                Return Fax.Text
            End Get
            Set(ByVal value As String)
                Fax.Text = value
            End Set
        End Property

        Public Property Email_Text() As String
            Get
                Return Email.Text
            End Get
            Set(ByVal value As String)
                Email.Text = value
            End Set
        End Property

        Public Property RecNo_Text() As String
            Get
                Return RecNo.Text
            End Get
            Set(ByVal value As String)
                RecNo.Text = value
            End Set
        End Property

        ''' <summary>
        ''' Declared without a type, so it is an Object. Its value is placed in the dial string
        ''' directly before the number.
        ''' </summary>
        Public Property LineAccessCode()
            Get
                Return LineAC
            End Get
            Set(ByVal value)
                LineAC = value
            End Set
        End Property

        ''' <summary>
        ''' RecNo is left untouched, so SelForm still treats the form as holding a record after this
        ''' runs.
        ''' </summary>
        Public Sub ClearForm()
            Contact.Text = ""
            Company.Text = ""
            Mobile.Text = ""
            Tel.Text = ""
            Fax.Text = ""
            Email.Text = ""
        End Sub
        ''' <summary>
        ''' A single handler covers the form, the six text boxes and their labels. RecNo's click is
        ''' not forwarded, although its double-click is.
        ''' </summary>
        Public Sub AddressForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click, Contact.Click, Company.Click, Mobile.Click, Tel.Click, Fax.Click, Email.Click, lblContact.Click, lblCompany.Click, lblMobile.Click, lblTel.Click, lblFax.Click, lblEmail.Click
            RaiseEvent FormClicked()
        End Sub

        Private Sub AddressForm_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick, Contact.DoubleClick, Company.DoubleClick, Mobile.DoubleClick, Tel.DoubleClick, Fax.DoubleClick, Email.DoubleClick, lblContact.DoubleClick, lblCompany.DoubleClick, lblMobile.DoubleClick, lblTel.DoubleClick, lblFax.DoubleClick, lblEmail.DoubleClick, RecNo.DoubleClick
            RaiseEvent FormDoubleClicked()
        End Sub
        Public Property PersonBackColor() As Color
            Get
                Return Contact.BackColor
            End Get
            Set(ByVal value As Color)
                Contact.BackColor = value
            End Set
        End Property
        Public Property CompanyBackColor() As Color
            Get
                Return Company.BackColor
            End Get
            Set(ByVal value As Color)
                Company.BackColor = value
            End Set
        End Property

        ''' <summary>
        ''' Restores the default colours and marks one name field. For example, with OptPerson
        ''' False, Company gets HighlightColor and Contact gets DefBackColor.
        ''' </summary>
        Public Sub UnSelForm()
            Me.BackColor = DefBackColor
            Me.ForeColor = DefForeColor
            If OptPerson = True Then
                Contact.BackColor = HighlightColor
                Company.BackColor = DefBackColor
            Else
                Contact.BackColor = DefBackColor
                Company.BackColor = HighlightColor
            End If
        End Sub

        Public Sub SelForm()
            ' An empty RecNo marks a blank card, so selecting it changes nothing.
            If RecNo.Text <> "" Then
                Me.BackColor = SelBackColor
                Me.ForeColor = SelForeColor
                Me.Contact.BackColor = SelBackColor
                Me.Company.BackColor = SelBackColor
            End If
        End Sub

        ''' <summary>
        ''' A dial button needs both ModemPresent and a non-empty number, while the email button
        ''' depends only on Email. For example, ModemPresent False with Tel "123" hides btTel.
        ''' </summary>
        Public Sub DisplayButtons()
            If ModemPresent = True Then
                If Mobile.Text <> "" Then
                    btMobile.Visible = True
                Else
                    btMobile.Visible = False
                End If
                If Tel.Text <> "" Then
                    btTel.Visible = True
                Else
                    btTel.Visible = False
                End If
            Else
                btMobile.Visible = False
                btTel.Visible = False
            End If
            If Email.Text <> "" Then
                btEmail.Visible = True
            Else
                btEmail.Visible = False
            End If
        End Sub
        Private Sub AddressForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
            OptPerson = True
            ModemPresent = False
        End Sub

        Private Sub btMobile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMobile.Click
            DialNumber(Mobile.Text)
        End Sub
    Public Property ComPort() As String
        Get
            Return ComPortNo
        End Get
        Set(ByVal value As String)
            ComPortNo = value
        End Set
    End Property

    Private Sub DialNumber(ByVal number As String)
        ' The Using block closes the port on exit, even if a Write throws. The port opens at 9600
        ' baud.
        Using PhoneModem As System.IO.Ports.SerialPort = My.Computer.Ports.OpenSerialPort(ComPortNo, 9600)
            If SpeakerOn = "True" Then
                PhoneModem.Write("ATM1" + vbNewLine)
            Else
                PhoneModem.Write("ATM0" + vbNewLine)
            End If

            ' Tone-dials the access code and number as one string. For example, "9" and "123"
            ' produce "ATDT9123".
            PhoneModem.Write("ATDT" & LineAccessCode & number & vbNewLine)

            ' The modal box blocks until it is dismissed, and the call stays connected meanwhile.
            ' ATH0 then hangs the modem up, and the port closes.
            MsgBox("Please pick the phone and talk", MsgBoxStyle.OkOnly, "Dialing")
            PhoneModem.Write("ATH0" + vbNewLine)
        End Using
    End Sub

    Private Sub btTel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btTel.Click
        DialNumber(Tel.Text)
    End Sub

    Private Sub btEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEmail.Click
        ' The mailto URI is handed to the shell, which opens the default mail client addressed to
        ' this contact.
        System.Diagnostics.Process.Start("mailto:" + Email.Text)

    End Sub
End Class
 
