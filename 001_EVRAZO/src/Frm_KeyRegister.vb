' Runs the license registration form: the user enters a licensee name and five four-character
' hexadecimal key segments, which are checked against each other, the name and a fixed 1990 start
' date before BeforeInstallKey writes them to the registry. When AIK.Registry_Finder is False, the
' keys are not checked; the existing registration is validated through AIK instead, and the Report
' menu on the main form is enabled or disabled. On load, an existing registry entry pre-fills the
' name and expiry and locks the key boxes. On close, AAP_Registry checks decide whether the whole
' application exits.
Imports Microsoft.Win32
Imports System
Imports System.Globalization
Imports EVRAZO.REGISTRY
Imports log4net
Imports System.Reflection

Public Class Frm_KeyRegister

    ''' <summary>
    ''' Base date for every day offset in the key; both the day and month are 1, so the parse does
    ''' not depend on day/month order.
    ''' </summary>
    Dim StartDate As Date = CDate("01-01-1990")
    Dim ExpDateDiff As Integer
    Dim Secret1 As String
    Dim Secret2 As String
    Dim Secret3 As String
    Dim Secret4 As String
    Dim Secret5 As String
    Dim LicenseFirstChar As Char
    Dim Serial_LicenseFirstChar As Char
    Dim Split_Exp_Year As String
    Dim Rnd As New Random()
    Dim step4_Total As Integer
    ''' <summary>
    ''' Carries the result of each key check into the next; any step that fails sets it to False,
    ''' and the remaining steps are skipped.
    ''' </summary>
    Dim Flag As Boolean = False
    Dim step5_Calc_value As Integer
    Dim ExpDate As Date
    Dim AIK As New AFTERINSTALLKEY()

    ' get an instance to logger in Frm_KeyRegister class
    Dim log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OK.Click
        log.Debug(">>")
        System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Secret1 = txt_key1.Text
        Secret2 = txt_key2.Text
        Secret3 = txt_key3.Text
        Secret4 = txt_key4.Text
        Secret5 = txt_key5.Text
        If AIK.Registry_Finder = True Then

            ' Validation only confirms that no field is empty, so non-hex or short segments are
            ' caught by the Try block below.
            If Validation() = True Then
                'Checking the First Serial 1

                Select Case Secret1
                    Case "1C09"
                        Flag = True
                    Case "22B7"
                        Flag = True
                    Case "26F5"
                        Flag = True
                End Select

                Try
                    'Calculation of Step2==========================
                    If Flag = True Then
                        ' Segment 2 is a day count in hex added to StartDate; for example "0100"
                        ' is 256 days, giving 14 September 1990.
                        ExpDate = DateAdd(DateInterval.Day, (Convert.ToInt64(Secret2, 16)), StartDate)
                    Else
                        Flag = False
                    End If
                    'Calculation of Step 3 - Licensee Name's First Character and calculation for the year=================
                    If Flag = True Then
                        Serial_LicenseFirstChar = Mid(Secret3, 1, 1)
                        If String.Compare(Serial_LicenseFirstChar, Mid(txt_licenseto.Text, 1, 1)) <> 0 Then 'Licensee Name's First Character is not Matching=====================
                            Flag = False
                        End If
                    End If
                    If Flag = True Then
                        ' Characters 2 to 4 of segment 3 must be the expiry year in hex; for 1990
                        ' they are "7C6" (7×256 + 12×16 + 6).
                        If Format(ExpDate, "yyyy") <> CStr(Convert.ToInt64(Mid(Secret3, 2, 3), 16)) Then 'Licence and Complete Date Year are not Matching=====================
                            Flag = False
                        End If
                    End If
                    'Calculation of Step4 Serial5==============
                    If Flag = True Then
                        ' Segment 4 holds the day count plus AIK.ASCII_LICENSE of the licensee
                        ' name, so subtracting that value must give back the same expiry date as
                        ' segment 2.
                        step4_Total = Convert.ToInt64(Secret4, 16)
                        step4_Total = step4_Total - AIK.ASCII_LICENSE(txt_licenseto.Text)
                        ' Both dates are converted to strings under the invariant culture and
                        ' compared as text.
                        If String.Compare(DateAdd(DateInterval.Day, step4_Total, StartDate), ExpDate) <> 0 Then
                            Flag = False
                        End If
                    End If

                    If Flag = True Then
                        ' Checksum: segment 1 + segment 2 + hex of segment 3 from its second
                        ' character, minus segment 4, must equal segment 5. Int64 results are
                        ' narrowed into an Integer here, so an overflow throws and is caught
                        ' below.
                        step5_Calc_value = (Convert.ToInt64(Secret1, 16) + Convert.ToInt64(Secret2, 16) + Convert.ToInt64(Mid(Secret3, 2, 4), 16)) - (Convert.ToInt64(Secret4, 16))
                        If step5_Calc_value <> Convert.ToInt64(Secret5, 16) Then
                            Flag = False
                        End If
                    End If

                Catch ex As Exception
                    ' Any conversion error, such as non-hex text or an overflow, is treated as an
                    ' incorrect key.
                    Flag = False
                End Try

                If Flag = True Then
                    txt_exp_date.Text = ExpDate
                    Dim BIK As New BeforeInstallKey(Secret1, Secret2, Secret3, Secret4, Secret5, ExpDate, txt_licenseto.Text)

                    ' The key passed every check, but a False result from BeforeInstallKey is
                    ' reported as an expired license and the form stays open.
                    If BIK.Registry_Generator = True Then
                        MsgBox("Thanks for using EvraZo!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "EVRAZO")
                        Close()
                    Else
                        MsgBox("Your License has expired. Please renew it.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "EVRAZO")
                    End If
                Else
                    MsgBox("You have entered an incorrect registration key. Please re-enter the correct information.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "EVRAZO")
                End If
            End If
        Else
            If AIK.Registry_After_Finder_Validator = True Then
                ' When RenewStatus is True, the registration is taken as expired, and reports stay
                ' blocked even though the user is thanked.
                If AAP_Registry.RenewStatus = True Then
                    'This is to ensure that if the application is expired and registered, then block the Report menu
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Report").Enabled = False
                Else
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Report").Enabled = True
                End If
                MsgBox("Thanks for using EvraZo!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "EVRAZO")
                Close()
            Else
                MsgBox("Your License has expired. Please renew it.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "EVRAZO")
            End If
        End If
        log.Debug("<<")
    End Sub

    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        Close()
    End Sub

    ''' <summary>
    ''' Each segment box moves focus to the next one once it holds four characters; the last one
    ''' moves focus to OK.
    ''' </summary>
    Private Sub txt_key1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_key1.TextChanged

        If txt_key1.Text.Length = 4 Then
            txt_key2.Focus()
        End If
    End Sub

    Private Sub txt_key2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_key2.TextChanged
        If txt_key2.Text.Length = 4 Then
            txt_key3.Focus()
        End If
    End Sub

    Private Sub txt_key3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_key3.TextChanged
        If txt_key3.Text.Length = 4 Then
            txt_key4.Focus()
        End If
    End Sub

    Private Sub txt_key4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_key4.TextChanged

        If txt_key4.Text.Length = 4 Then
            txt_key5.Focus()
        End If
    End Sub

    Private Sub txt_key5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_key5.TextChanged
        If txt_key5.Text.Length = 4 Then
            Btn_OK.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Checks the name and then segments 1 to 5 in order, and reports and focuses only the first
    ''' empty field. The closing log line runs only on success.
    ''' </summary>
    Function Validation() As Boolean
        log.Debug(">>")
        If txt_licenseto.Text.Length = 0 Then
            MsgBox("Please enter your registration key or click Unregister to continue.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "KEYGENERATOR")
            txt_licenseto.Focus()
            Return False
        End If

        If txt_key1.Text.Length = 0 Then
            MsgBox("Enter serial code1. ", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "KEYGENERATOR")
            txt_key1.Focus()
            Return False
        End If
        If txt_key2.Text.Length = 0 Then
            MsgBox("Enter serial code2. ", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "KEYGENERATOR")
            txt_key2.Focus()
            Return False
        End If
        If txt_key3.Text.Length = 0 Then
            MsgBox("Enter serial code3. ", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "KEYGENERATOR")
            txt_key3.Focus()
            Return False
        End If
        If txt_key4.Text.Length = 0 Then
            MsgBox("Enter serial code4. ", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "KEYGENERATOR")
            txt_key4.Focus()
            Return False
        End If
        If txt_key5.Text.Length = 0 Then
            MsgBox("Enter serial code5. ", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "KEYGENERATOR")
            txt_key5.Focus()
            Return False
        End If

        log.Debug("<<")
        Return True

    End Function

    Private Sub Frm_KeyRegister_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Take this line from the Main Form if you want to read your configurations from APP Config file else use
        ' Use the BasicConfigurator.Configure() method instead to set the configurations as below
        log4net.Config.XmlConfigurator.Configure()

        log.Debug(">>")

        Dim Enc As New EVRAZO.ENCRYPTION.Encryption()

        Dim Localkey As RegistryKey
        ' Opened writable; Nothing means no registration has been stored, so the form stays fully
        ' editable.
        Localkey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\EvraZoSetup\EVRAZO", True)
        If Not IsNothing(Localkey) Then

            If Not Localkey.GetValue("AAPSD") Is Nothing Then
                ' The presence of "AAPSD" is tested, but the value shown is the decrypted "AAPLT".
                txt_licenseto.Text = Enc.DecodeEncryption(Localkey.GetValue("AAPLT"))

            End If
            If Not Localkey.GetValue("AAPED") Is Nothing Then
                txt_exp_date.Text = Enc.DecodeEncryption((Localkey.GetValue("AAPED")))

            End If
            ' With a stored registration, key entry and Close are disabled, so OK and the AIK
            ' validation path are left.
            txt_key1.Enabled = False
            txt_key2.Enabled = False
            txt_key3.Enabled = False
            txt_key4.Enabled = False
            txt_key5.Enabled = False
            Btn_Close.Enabled = False
        End If
        log.Debug("<<")
    End Sub

    Private Sub Frm_KeyRegister_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        log.Debug(">>")
        Dim myPatientregister As New AAP_Registry()
        ' The application exits unless the status is "REGISTEROK" or Validator passes; after that,
        ' Validator_OK must also pass.
        If (myPatientregister.REGISTRY_STATUS() <> "REGISTEROK") Then
            If (myPatientregister.Validator() = False) Then
                ' The flag is set before Application.Exit so that Frm_MDI can tell this shutdown
                ' came from a failed license check.
                Frm_MDI.isTimeToExitTheApplication = True
                Application.Exit()
            End If
        End If
        If (myPatientregister.Validator_OK() = False) Then
            Frm_MDI.isTimeToExitTheApplication = True
            Application.Exit()
        End If
        log.Debug("<<")
    End Sub
End Class
