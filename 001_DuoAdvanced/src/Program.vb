''' <summary>
''' Starts a Windows Forms program as three windows run one after another: a license form, a splash
''' screen, then the main window. The localization resource is picked first, from a per-user
''' registry value or the default file beside the executable. The shared licInfo is read after the
''' license form closes and decides whether startup goes on and which license text the splash shows.
''' </summary>
Module Program
    Const defaultResx As String = "SignLab.resx"
    Const defaultResxFilter As String = "SignLab.*.resx"

    Const userPrefsKey As String = "HKEY_CURRENT_USER\Software\Pridelio\Sign Lab"
    Friend Const localPrefsKey As String = "HKEY_LOCAL_MACHINE\Software\Pridelio\Sign Lab"

    Friend Const rvalProductCode As String = "product"
    Const rvalGuiResx As String = "GuiResx"

    Friend swids() As String = {"SGNL1", "TST01"}

    Friend licInfo As FormLicenseAgent.LicInfo = New FormLicenseAgent.LicInfo

    ''' <summary>
    ''' The main entry point for the application.
    ''' </summary>
    <STAThread()> _
    Sub Main(ByVal args() As String)
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        ' GetValue gives defaultResx when the value is absent but Nothing when the key itself is
        ' missing, so the empty check below is still needed.
        Dim sGuiResx As String = CType(Microsoft.Win32.Registry.GetValue(userPrefsKey, rvalGuiResx, defaultResx), String)

        ' A relative name is resolved against the executable's folder.
        sGuiResx = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), IIf(String.IsNullOrEmpty(sGuiResx), defaultResx, sGuiResx))

        If IO.File.Exists(sGuiResx) Then
            loc = New Localization(sGuiResx)
        Else
            ' A registry entry naming a missing file falls back to the default resource.
            loc = New Localization(IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), defaultResx))
        End If

        Dim licform As FormLicenseAgent = New FormLicenseAgent()
        licform.swids = swids

        Dim tmpExpiration As DateTime
        ' This no-license text stays when there is no swid and unlicensedmode is not 0, 1 or 2.
        Dim sExpires As String = loc.Text(StringEnum.TextId.licNoLicense)

        Try
            Application.Run(licform)

            If Not IsNothing(licInfo.swid) Then
                If licInfo.timelimited Then
                    ' Parsing uses the current culture; a bad date throws and ends startup in the
                    ' handler below.
                    tmpExpiration = DateTime.Parse(licInfo.expires)
                    sExpires = loc.Text(StringEnum.TextId.licTimeLimited) & " " & tmpExpiration.ToShortDateString
                Else
                    sExpires = loc.Text(StringEnum.TextId.licPermanent)
                End If
            Else
                Select Case licInfo.unlicensedmode
                    ' Mode 0 exits before the splash or main window appear.
                    Case 0
                        Return

                    Case 1
                        sExpires = loc.Text(StringEnum.TextId.licLimitedFree)

                    Case 2
                        sExpires = loc.Text(StringEnum.TextId.licFreeTrial) & " - " & licInfo.daysleft.ToString & " " & loc.Text(StringEnum.TextId.licDaysLeft)
                End Select
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
            MessageBox.Show(ex.StackTrace.ToString)
            Return
        End Try

        Dim spl As Splash = New Splash()
        ' The edition, when present, follows the version after two spaces.
        spl.setInfoFields(Application.ProductName, Application.ProductVersion + IIf(String.IsNullOrEmpty(licInfo.edition), "", "  " + licInfo.edition), Nothing, Nothing, licInfo.user, sExpires)
        Application.Run(spl)

        Dim associatedFile As String = ""
        Dim settingsArgument As String = ""
        ' With two or more arguments only the second is used, as settings, and the associated file
        ' stays empty.
        If args.Length = 1 Then
            associatedFile = args(0)
        ElseIf args.Length > 1 Then
            settingsArgument = args(1)
        End If
        ' With no arguments both values are empty strings.
        Application.Run(New FrmDuoMain(associatedFile, settingsArgument))
    End Sub

End Module
