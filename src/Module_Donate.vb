Imports System.Security.Cryptography
Imports System.Text
Imports System.Web

Module Module_Donate
    Public PRG_Donate As Boolean = False
    Private PRV_DonateCheckURL As String = "http://www.donate-check.example/donateck.aspx"

    ''' <summary>
    ''' Returns whether a donation is verified and mirrors the answer in PRG_Donate. When it is not
    ''' verified, it shows Form_Donate at most once per my_Days days, remembering the last showing
    ''' as a yyyy-MM-dd string under lastLaunched.
    ''' </summary>
    Public Function Donate_Check(ByVal my_Days As Integer) As Boolean

        Try
            If Donate_Verify() = False Then
                PRG_Donate = False

                Dim lastCheck As String = Config_Read("lastLaunched", "")
                Dim lastLeft() As String

                ' Month and day are zero-padded to two digits, so month 3 becomes 03, which keeps
                ' the stored string in the three-part shape that the Split below expects.
                Dim thisDay As String = _
                    Now.Year & "-" & _
                    Right("0" & Now.Month, 2) & "-" & _
                    Right("0" & Now.Day, 2)

                If lastCheck = "" Then
                    lastCheck = thisDay
                    Config_Save("lastLaunched", thisDay, "", False)
                End If

                lastLeft = lastCheck.Split("-"c)

                ' The parts are converted to Integer implicitly; a malformed stored value throws
                ' here and is handled by the Catch below.
                Dim dateChk As New Date(lastLeft(0), lastLeft(1), lastLeft(2))

                ' If days > value or 0 (first time check) will show donations images or msgbox
                If Now > dateChk.AddDays(my_Days) Or _
                    my_Days = 0 Or _
                    dateChk > Now Then

                    Config_Save("lastLaunched", thisDay, "", False)
                    Form_Donate.Show()
                End If

                Return False
            Else
                PRG_Donate = True
                Return True
            End If

        Catch ex As Exception
            ' Overwrites lastLaunched with today so a corrupt value stops failing, then verifies
            ' again; any further exception reports no donation.
            Try
                Config_Save("lastLaunched", _
                    Now.Year & "-" & _
                    Right("0" & Now.Month, 2) & "-" & _
                    Right("0" & Now.Day, 2), "", False)

                If Donate_Verify() = False Then
                    PRG_Donate = False
                    Form_Donate.Show()
                    Return False
                Else
                    PRG_Donate = True
                    Return True
                End If
            Catch exx As Exception
                PRG_Donate = False
                Return False
            End Try
        End Try
    End Function

    ''' <summary>
    ''' All three stored values are required. If the stored code equals the Base64 MD5 of the email,
    ''' DAT_Command alone accepts it; otherwise the server reply must be E or D. On a mismatch, only
    ''' D is accepted.
    ''' </summary>
    Private Function Donate_Verify() As Boolean
        Dim md5ENC As New MD5CryptoServiceProvider

        Dim ID_email As String = Config_Read("Donate_Email", "")
        Dim ID_num As String = Config_Read("Donate_ID", "")
        Dim ID_code As String = Config_Read("Donate_Code", "")

        If ID_email = "" Or ID_code = "" Or ID_num = "" Then
            Return False
        Else
            If ID_code = Convert.ToBase64String(md5ENC.ComputeHash(Encoding.UTF8.GetBytes(ID_email))) Then
                If DAT_Command = True Then
                    Return True
                Else
                    Select Case Donate_Check_Email(ID_email, ID_num)
                        Case "E", "D"
                            Return True
                        Case Else
                            Return False

                    End Select
                End If
            Else
                Select Case Donate_Check_Email(ID_email, ID_num)
                    Case "D"
                        Return True
                    Case Else
                        Return False
                End Select
            End If
        End If
    End Function

    ''' <summary>
    ''' Sends Base64 MD5 hashes of the email and ID as URL-encoded RID and PID parameters, and maps
    ''' marker text in the reply to a one-letter result.
    ''' </summary>
    Public Function Donate_Check_Email(ByVal my_Email As String, ByVal my_ID As String) As String
        Dim md5ENC As New MD5CryptoServiceProvider
        Dim myURL As String = ""
        Dim outSTR As String

        Dim chkUrl As String = PRV_DonateCheckURL

        Dim ID_code As String = _
            Convert.ToBase64String(md5ENC.ComputeHash(Encoding.UTF8.GetBytes(my_Email)))
        Dim ID_num As String = _
        Convert.ToBase64String(md5ENC.ComputeHash(Encoding.UTF8.GetBytes(my_ID)))

        If DEBUG_MODE = True Then chkUrl = "http://localhost:1958/donateck.aspx"

        myURL = Web_Get(chkUrl & "?RID=" & HttpUtility.UrlEncode(ID_code) & _
            "&PID=" & HttpUtility.UrlEncode(ID_num), False)

        outSTR = ""

        ' No reply, an empty reply or the error marker all give E, which Donate_Verify accepts
        ' when the local hash matched.
        If myURL Is Nothing Then
            Return "E"
        ElseIf myURL = "" Or InStr(myURL, "#MPS.ERR#") > 0 Then
            Return "E"
        ElseIf InStr(myURL, "#MPS.DCK.BL#") > 0 Then
            ' Clearing Donate_Code makes later Donate_Verify calls fail at the empty check without
            ' contacting the server.
            Config_Save("Donate_Code", "", "", False)
            Return "B" 'Do not repeat savings and messageboxes
        ElseIf InStr(myURL, "#MPS.DCK.PKO#") > 0 Then
            Config_Save("Donate_Code", "", "", False)
            Return "I" 'Do not repeat savings and messageboxes
        ElseIf InStr(myURL, "#MPS.DCK.OK#") > 0 Then
            ' Storing the code alongside the email and ID lets later local checks match the hash.
            Config_Save("Donate_Email", my_Email, "", False)
            Config_Save("Donate_ID", my_ID, "", False)
            Config_Save("Donate_Code", ID_code, "", False)
            Return "D"
        Else
            ' An unrecognised reply gives an empty result, which Donate_Verify treats as failure.
            Return ""
        End If

    End Function
End Module
