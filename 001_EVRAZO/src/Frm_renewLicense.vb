' Validates a five-part license key typed into this form against the licensee name and, when the
' key passes, records the renewal in the current user's registry. The OK handler copies the five
' key boxes into fields and runs Validation to catch empty boxes. It then chains checks through
' the shared Flag field: a recognised first part, an expiry day count, the name's first letter,
' the expiry year, a name-weighted offset and a final sum. A passing key goes to BeforeInstallKey,
' and Renew_Registry then rewrites the stored values from the same fields. Closing the form
' re-checks registration and can exit the application.
Imports Microsoft.Win32
Imports EVRAZO.REGISTRY

Public Class Frm_renewLicense
    Dim regKey As RegistryKey
    ''' <summary>
    ''' Day zero for key date offsets; Secret2 and the adjusted Secret4 both count days from here.
    ''' </summary>
    Dim StartDate As DateTime = "01-01-1990"
    Dim ExpDateDiff As Integer
    Dim Secret1, Secret2, Secret3, Secret4, Secret5 As String
    Dim LicenseFirstChar, Serial_LicenseFirstChar As Char
    Dim Split_Exp_Year As String
    Dim Rnd As New Random
    Dim step4_Total As Integer
    ''' <summary>
    ''' Shared pass/fail result of the key checks; each later check runs only while it is still
    ''' True.
    ''' </summary>
    Dim Flag As Boolean = False
    Dim step5_Calc_value As Integer
    Dim ExpDate As DateTime
    Dim AIK As New AFTERINSTALLKEY
    Dim ENCRY As New ENCRYPTION.Encryption
    Dim log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Frm_renewLicense_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")

        log.Debug("<<")
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OK.Click
        Dim p As BeforeInstallKey
        log.Debug(">>")

        ' Fixing the invariant culture keeps the date-to-string conversions used in the
        ' comparisons below independent of the user's regional settings.
        System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture


        Secret1 = txt_key1.Text
        Secret2 = txt_key2.Text
        Secret3 = txt_key3.Text
        Secret4 = txt_key4.Text
        Secret5 = txt_key5.Text

        'Check Whether The User Has An Active Subscription Or Is In A Trial Period
        If AIK.Registry_Finder = False Then
            If Validation() = True Then
                ' A first part matching one of these codes sets Flag, which lets the remaining
                ' checks run.
                Select Case Secret1
                    'we only need the first 4 chars because it is the license version and lic type
                    Case "1C09"
                        Flag = True
                    Case "22B7"
                        Flag = True
                    Case "26F5"
                        Flag = True
                End Select

            ' A key part that is not valid hex, or is too large, makes Convert.ToInt64 throw; the
            ' Catch turns that into a failed check.
            Try
                If Flag = True Then
                    ' Secret2 is a hex day count added to StartDate, e.g. "0010" = 16 days gives
                    ' 17 Jan 1990.
                    ExpDate = DateAdd(DateInterval.Day, Convert.ToInt64(Secret2, 16), StartDate)
                Else
                    Flag = False
                End If

                'check the First char of name you register with is match or not
                If Flag = True Then
                    ' The first character of Secret3 must equal the first character of the
                    ' licensee name, and String.Compare here is case sensitive.
                    Serial_LicenseFirstChar = Mid(Secret3, 1, 1)
                    If String.Compare(Serial_LicenseFirstChar, Mid(txt_licenseto.Text, 1, 1)) <> 0 Then
                        Flag = False
                    End If
                End If

                'check the Expiry year of Expiry date with Secret3 Expiry year is match or not
                If Flag = True Then
                    ' Characters 2 to 4 of Secret3, read as hex, must equal the expiry year, e.g.
                    ' "7CA" = 1994, which ties the year to the Secret2 date.
                    If Format(ExpDate, "yyyy") <> CStr(Convert.ToInt64(Mid(Secret3, 2, 3), 16)) Then
                        Flag = False
                    End If
                End If

                'check the Secret4 total points of username are match or not
                If Flag = True Then
                    ' Secret4 minus the value AIK.ASCII_LICENSE returns for the typed name must
                    ' again give ExpDate's day offset, binding the key to that exact name; the two
                    ' dates are compared as strings.
                    step4_Total = Convert.ToInt64(Secret4, 16)
                    step4_Total = step4_Total - AIK.ASCII_LICENSE(txt_licenseto.Text)

                    If String.Compare(DateAdd(DateInterval.Day, step4_Total, StartDate), ExpDate) <> 0 Then
                        Flag = False
                    End If
                End If

                'Check The secret5  is match or not
                If Flag = True Then
                    ' Secret1 + Secret2 + Secret3 (from its second character) − Secret4, all read
                    ' as hex, must equal Secret5; e.g. 1 + 2 + 3 − 4 = 2 requires Secret5 to read
                    ' as 2.
                    step5_Calc_value = Convert.ToInt64(Secret1, 16) + Convert.ToInt64(Secret2, 16) + Convert.ToInt64(Mid(Secret3, 2, 4), 16) - Convert.ToInt64(Secret4, 16)
                    If step5_Calc_value <> Convert.ToInt64(Secret5, 16) Then
                        Flag = False
                    End If
                End If
            Catch ex As Exception
                Flag = False
            End Try

            'after verification is OK. Write The Result To Registry
            If Flag = True Then

                'Set Text Result
                txt_exp_date.Text = ExpDate

                'Write the Result registry
                p = New BeforeInstallKey(Secret1, Secret2, Secret3, Secret4, Secret5, ExpDate, txt_licenseto.Text)
                ' Registry_Generator's result chooses between completing the renewal and showing
                ' the expired-license message; Renew_Registry reuses ExpDate and the Secret fields
                ' set above.
                If p.Registry_Generator = True Then
                    Renew_Registry()

                    ' When RenewStatus is True the report menu on the main window is disabled;
                    ' otherwise it is enabled.
                    If AAP_Registry.RenewStatus = True Then
                        Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Report").Enabled = False
                    Else
                        Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Report").Enabled = True
                    End If

                    MsgBox("Thanks for using EVRAZO!", MsgBoxStyle.Information, "EVRAZO")
                    Close()
                Else
                    MsgBox("Your License has expired. Please renew it.", MsgBoxStyle.Information, "EVRAZO")
                End If

            Else
                MsgBox("You have entered an incorrect registration key. Please re-enter the correct information.", MsgBoxStyle.Critical, "KEYGENERATOR")
            End If

        End If 'this close validation() function
        End If

        log.Debug("<<")
    End Sub

    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        log.Debug(">>")

        ' Setting RenewStatus before closing makes a later OK path disable the report menu; the
        ' Closed handler then decides whether the application keeps running.
        AAP_Registry.RenewStatus = True
        Close()

        log.Debug("<<")
    End Sub
    Private Sub txt_key1_TextChanged(sender As Object, e As EventArgs) Handles txt_key1.TextChanged
        log.Debug(">>")

        ' Moves focus to the next box once four characters are typed, so the key can be entered
        ' continuously; the other key boxes follow the same pattern.
        If txt_key1.Text.Length = 4 Then
            txt_key2.Focus()
        End If

        log.Debug("<<")
    End Sub
    Private Sub txt_key2_TextChanged(sender As Object, e As EventArgs) Handles txt_key2.TextChanged
        log.Debug(">>")

        If txt_key2.Text.Length = 4 Then
            txt_key3.Focus()
        End If

        log.Debug("<<")
    End Sub

    Private Sub txt_key3_TextChanged(sender As Object, e As EventArgs) Handles txt_key3.TextChanged
        log.Debug(">>")

        If txt_key3.Text.Length = 4 Then
            txt_key4.Focus()
        End If

        log.Debug("<<")
    End Sub

    Private Sub txt_key4_TextChanged(sender As Object, e As EventArgs) Handles txt_key4.TextChanged
        log.Debug(">>")

        If txt_key4.Text.Length = 4 Then
            txt_key5.Focus()
        End If

        log.Debug("<<")
    End Sub

    Private Sub txt_key5_TextChanged(sender As Object, e As EventArgs) Handles txt_key5.TextChanged
        log.Debug(">>")

        If txt_key5.Text.Length = 4 Then
            Btn_OK.Focus()
        End If

        log.Debug("<<")
    End Sub
    Public Function Validation() As Boolean
        log.Debug(">>")

        ' The name box and then the five key boxes are checked in order; the first empty one gets
        ' a message and focus, and False is returned.
        If txt_licenseto.Text.Length = 0 Then
            MsgBox("Please enter your registration key or click Unregister to continue.", MsgBoxStyle.Critical, "KEYGENERATOR")
            txt_licenseto.Focus()
            Return False
        End If

        If txt_key1.Text.Length = 0 Then
            MsgBox("Enter serial code1. ", MsgBoxStyle.Critical, "KEYGENERATOR")
            txt_key1.Focus()
            Return False
        End If

        If txt_key2.Text.Length = 0 Then
            MsgBox("Enter serial code2. ", MsgBoxStyle.Critical, "KEYGENERATOR")
            txt_key2.Focus()
            Return False
        End If

        If txt_key3.Text.Length = 0 Then
            MsgBox("Enter serial code3. ", MsgBoxStyle.Critical, "KEYGENERATOR")
            txt_key3.Focus()
            Return False
        End If

        If txt_key4.Text.Length = 0 Then
            MsgBox("Enter serial code4. ", MsgBoxStyle.Critical, "KEYGENERATOR")
            txt_key4.Focus()
            Return False
        End If

        If txt_key5.Text.Length = 0 Then
            MsgBox("Enter serial code5. ", MsgBoxStyle.Critical, "KEYGENERATOR")
            txt_key5.Focus()
            Return False
        End If
        log.Debug("<<")

        Return True
    End Function

    ''' <summary>
    ''' Each value under the main key is overwritten only if it already exists, so no new values are
    ''' created there; dates are stored as encoded MM/dd/yyyy text.
    ''' </summary>
    Public Sub Renew_Registry()
        log.Debug(">>")

        regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\EvraZoSetup\EVRAZO", True)
        If regKey.GetValue("AAPCD") IsNot Nothing Then
            regKey.SetValue("AAPCD", ENCRY.EncodeEncryption(Format(Now, "MM/dd/yyyy")))
        End If
        If regKey.GetValue("AAPSD") IsNot Nothing Then
            regKey.SetValue("AAPSD", ENCRY.EncodeEncryption(Format(Now, "MM/dd/yyyy")))
        End If

        If regKey.GetValue("AAPED") IsNot Nothing Then
            regKey.SetValue("AAPED", ENCRY.EncodeEncryption(Format(ExpDate, "MM/dd/yyyy")))
        End If

        If regKey.GetValue("AAPSK") IsNot Nothing Then
            ' The five parts are stored concatenated with no separator.
            regKey.SetValue("AAPSK", ENCRY.EncodeEncryption(Secret1 & Secret2 & Secret3 & Secret4 & Secret5))
        End If

        If regKey.GetValue("AAPLT") IsNot Nothing Then
            regKey.SetValue("AAPLT", ENCRY.EncodeEncryption(txt_licenseto.Text))
        End If

        If regKey.GetValue("AAPPN") IsNot Nothing Then
            regKey.SetValue("AAPPN", "EVRAZO")
        End If
        regKey.Close()


        regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\EvraZoSetup\EVRAZOAPP\APMAKEL", True)
        If regKey IsNot Nothing Then
            ' Whenever this subkey exists, it receives an encoded tick count of the current time.
            regKey.SetValue("APMAKEL", ENCRY.EncodeEncryption(Now.Ticks))
            regKey.Close()
        End If

        regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\EvraZoSetup\EVRAZOAPP\APMAKED", True)
        If regKey IsNot Nothing Then
            ' The marker value is replaced only if it is already present under its subkey.
            If regKey.GetValue("APMAKED") IsNot Nothing Then
                regKey.SetValue("APMAKED", ENCRY.EncodeEncryption("DA"))
            End If

            regKey.Close()
        End If
        log.Debug("<<")

    End Sub
    Private Sub Frm_renewLicense_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        log.Debug(">>")

        Dim r As New AAP_Registry

        ' When REGISTRY_STATUS is not "REGISTEROK", a failed Validator exits the application;
        ' Validator_OK is then checked in every case, and failing it also exits.
        If r.REGISTRY_STATUS() <> "REGISTEROK" Then
            If r.Validator() = False Then
                Frm_MDI.isTimeToExitTheApplication = True
                Application.Exit()
            End If
        End If

        If r.Validator_OK() = False Then
            Frm_MDI.isTimeToExitTheApplication = True
            Application.Exit()
        End If
        log.Debug("<<")
    End Sub
End Class
