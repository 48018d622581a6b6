''' <summary>
''' Runs a donation and registration window: it shows a PayPal donate button in an embedded browser,
''' prefills email and transaction ID from stored settings, and checks them through
''' Donate_Check_Email when the user presses the donate button. When the program is not yet marked
''' as donated, a timer-driven countdown keeps the skip button disabled, and FormClosing cancels
''' every close while that timer runs. A successful check sets PRG_Donate, calls
''' Form_Main.Donate_Set and closes the form.
''' </summary>
Public Class Form_Donate

    ''' <summary>
    ''' Countdown value shown on the skip button; it is 0 when already donated and 9 at load
    ''' otherwise.
    ''' </summary>
    Private PRV_Countdown As Integer

#Region "Form"

    Private Sub Form_Donate_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Cancels any close, including the window's own close box and Button_Close, until the
        ' countdown tick turns the timer off.
        If Timer_TM.Enabled = True Then e.Cancel = True

    End Sub

    Private Sub Form_Help_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Titolo del form
        Me.Text = PRG_Name & " - Donate and register"

        ' PayPal button
        Me.WebBrowser_Donate.DocumentText = "<head><body style='margin: 0px 0px 0px 0px; background-color:#F5F5F5;'><form action='https://www.paypal.com/cgi-bin/webscr' method='post' target='_blank'><input type='hidden' name='cmd' value='_s-xclick'><table><tr><td align='center'><input type='hidden' name='on0' value='Donation amount'>Donation amount</td></tr><tr><td align='center'><select name='os0'><option value='Base'>Base €5,00</option><option value='Medium' selected>Medium €10,00</option><option value='High'>High €15,00</option><option value='Generous'>Generous €20,00</option><option value='Very generous'>Very generous €30,00</option><option value='I love your work'>I love your work €50,00</option></select> </td></tr></table><input type='hidden' name='currency_code' value='EUR'><input type='hidden' name='encrypted' value='-----BEGIN PKCS7-----YOUR_ENCRYPTED_BUTTON_DATA-----END PKCS7-----'><div align='center'><input type='image' src='https://www.paypalobjects.com/en_GB/i/btn/btn_donate_SM.gif' border='0' name='submit' alt='PayPal — The safer, easier way to pay online.'></div><img alt='' border='0' src='https://www.paypalobjects.com/it_IT/i/scr/pixel.gif' width='1' height='1'></form></body></head>"

        ' Riga
        Me.Label_Line_2.Size = New Point(Me.Label_Line_2.Size.Width, 1)

        ' Logo donate?
        If PRG_PayPal_Logo = False Then
            ' Without the logo, the second label gets a centred note instead of its designer text.
            Me.Label_Donate2.Text = "After registering, this window never displayed anymore :)"
            Me.Label_Donate2.TextAlign = ContentAlignment.MiddleCenter
        End If

        ' Email
        Me.TextBox_EMail.Text = Config_Read("Donate_Email", "")

        ' PayPal transaction ID
        Me.TextBox_PayPalID.Text = Config_Read("Donate_ID", "")

        ' Countdown
        If PRG_Donate = True Then
            ' Already registered: the inputs and donate button are locked and the form can be
            ' closed at once, since the timer stays off.
            PRV_Countdown = 0
            Me.Button_Close.Text = "Close"
            Me.Button_Close.Enabled = True

            Me.TextBox_EMail.Enabled = False
            Me.TextBox_PayPalID.Enabled = False
            Me.Button_Donate.Text = "Already donated :)"
            Me.Button_Donate.Enabled = False
            Me.Timer_TM.Enabled = False

        Else
            ' The label starts at (10) by hand; the ticks then show (9) down to (1), and the tenth
            ' tick, with the value 0, unlocks the button.
            PRV_Countdown = 9
            Me.Button_Close.Text = "(10) Skip donation"
            Me.Button_Close.Enabled = False
            Me.Timer_TM.Enabled = True
        End If

    End Sub

#End Region

    Private Sub Timer_TM_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_TM.Tick

        ' The check runs before the decrement, so a value of 0 still counts as done, and the timer
        ' stops on that tick.
        If PRV_Countdown < 1 Then
            Me.Timer_TM.Enabled = False
            Me.Button_Close.Enabled = True
            Me.Button_Close.Text = "Skip donation"
        Else
            Me.Button_Close.Enabled = False
            Me.Button_Close.Text = "(" & PRV_Countdown & ") Skip donation"
        End If

        ' After unlocking, the value drops to -1, but the timer is already off, so it is not read
        ' again.
        PRV_Countdown = PRV_Countdown - 1

        Me.TopMost = False

    End Sub

    Private Sub Button_Donate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Donate.Click

        Dim Retr As String

        ' The trimmed text is written back into the boxes, so the user sees exactly what was sent
        ' to the check.
        Me.TextBox_EMail.Text = Trim(Me.TextBox_EMail.Text)
        Me.TextBox_PayPalID.Text = Trim(Me.TextBox_PayPalID.Text)

        If Me.TextBox_EMail.Text = "" Then
            MessageBox.Show("Insert the email!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Me.TextBox_PayPalID.Text = "" Then
            MessageBox.Show("Insert the PayPal transaction id!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Retr = Donate_Check_Email(Me.TextBox_EMail.Text, Me.TextBox_PayPalID.Text)

        If Retr = "E" Then
            MessageBox.Show("Cannot verify your email. Network connection error. Please retry.", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf Retr = "D" Then
            ' The flag is set before Form_Main.Donate_Set is called, so the main form sees the
            ' registered state.
            PRG_Donate = True
            Form_Main.Donate_Set()
            MessageBox.Show("Thank you so much for your donation!" & vbNewLine & vbNewLine & "The software has been registered!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        ElseIf Retr = "I" Then
            PRG_Donate = False
            MessageBox.Show("The PayPal transaction ID is wrong." & vbNewLine & vbNewLine & "The ID can be found in our confirmation email of the donation or on PayPal site (in the details of the payment).", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf Retr = "B" Then
            PRG_Donate = False
            MessageBox.Show("This email has been blacklisted. Contact us for more info.", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' Every unmatched code lands here, and PRG_Donate is left as it was.
            MessageBox.Show("There isn't a donation made by " & Me.TextBox_EMail.Text & vbNewLine & vbNewLine & "If you made it today, it will be validated within one/two days (you'll receive a confirmation email from us).", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    Private Sub Button_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Close.Click

        ' Goes through FormClosing, so it only takes effect once the timer is off.
        Me.Close()

    End Sub

End Class
