Imports System.Globalization
Imports System.IO
Imports System.Resources
Imports Microsoft.Win32

''' <summary>
''' Checks that the forms load their icons and images, and that the language resx files beside the
''' program are read and applied.
''' </summary>
Public Class ResourceTests
    ''' <summary>
    ''' This is the user registry key where the chosen language file is stored as GuiResx. The
    ''' language test restores or removes that value when it finishes.
    ''' </summary>
    Private Const userPrefsKey As String = "HKEY_CURRENT_USER\Software\Pridelio\Sign Lab"

    <Fact>
    Public Sub EveryWindowOpensWithItsResources()
        ' The first start and the settings window each tell the user something first.
        Harness.Answer(DialogResult.OK,
            Sub()
                Dim main As FrmDuoMain = Harness.OpenMainWindow()
                Try
                    Assert.NotNull(main.Icon)
                    Assert.NotNull(main.MenuStrip1.BackgroundImage)
                    Assert.NotNull(main.btnPlay1.Image)
                    ' Each secondary form is built (against the open main window where its
                    ' constructor takes one) and shown. It is pumped once so its Load runs, then
                    ' checked for visibility and an icon.
                    For Each window As Form In {New DuoSettings(main), New SelectDevice(main), New Splash(), New FormWindowSelect()}
                        window.Show()
                        Application.DoEvents()
                        ' The window name is the failure message, so a failing form can be
                        ' identified.
                        Assert.True(window.Visible, window.Name)
                        Assert.NotNull(window.Icon)
                        window.Close()
                    Next
                Finally
                    main.Close()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub LocalizationReadsSignLabAndTakesCultureFromFileName()
        Dim defaultFile As String = Path.Combine(Harness.ProgramFolder, "SignLab.resx")
        ' The default file has no culture in its name; its staNoFile text is the English "No
        ' file".
        Assert.Equal("No file", New Localization(defaultFile).Text(TextId.staNoFile))

        Dim finnishFile As String = Path.Combine(Harness.ProgramFolder, "SignLab.fi.resx")
        ' The copy has identical content, so reading "fi" proves the culture comes from the part
        ' of the file name before .resx.
        File.Copy(defaultFile, finnishFile, True)
        Try
            Assert.Equal("fi", New Localization(finnishFile).CultureID)
        Finally
            ' The copy is deleted in Finally, so a failure leaves no stray language file beside
            ' the program.
            File.Delete(finnishFile)
        End Try
    End Sub

    <Fact>
    Public Sub LanguageMenuSwitchesTextsAndStoresTheChoice()
        ' The menu lists the files beside the running executable (under the test runner, its host).
        ' The fi file has a text for every id; the other one's name is no culture.
        Dim finnishFile As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "SignLab.fi.resx")
        Dim noCultureFile As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "SignLab.Finnish.resx")
        ' Every TextId name gets the text "fi " plus the id, so any switched text is recognisable;
        ' staNoFile, for example, becomes "fi staNoFile".
        Using writer As New ResXResourceWriter(finnishFile)
            For Each id As String In [Enum].GetNames(GetType(TextId))
                writer.AddResource(id, "fi " & id)
            Next
        End Using
        ' This file holds a single text, so applying it changes just the labels that use
        ' staNoFile.
        Using writer As New ResXResourceWriter(noCultureFile)
            writer.AddResource("staNoFile", "Ei tiedostoa")
        End Using
        ' The menu writes to the real user registry, so the previous value is kept to be put back
        ' in Finally.
        Dim storedChoice As Object = Registry.GetValue(userPrefsKey, "GuiResx", Nothing)
        ' This is the formatting culture before any switch, compared after the non-culture file is
        ' applied.
        Dim culture As CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Dim main As FrmDuoMain = Nothing
        Try
            ' Opening the window answers OK to the message box shown at start.
            Harness.Answer(DialogResult.OK, Sub() main = Harness.OpenMainWindow())
            ' The texts of all the window's controls and menu items.
            Dim texts As Func(Of String()) = Function() GetType(FrmDuoMain).GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                Select(Function(field) field.GetValue(main)).Where(Function(value) TypeOf value Is Control OrElse TypeOf value Is ToolStripItem).
                Select(Function(value) CStr(value.Text)).ToArray()
            ' A snapshot of the texts before any switch, compared after returning to the default
            ' language.
            Dim defaultTexts As String() = texts()
            Assert.Equal({"No file", "File", "Open file 1..."}, {main.statuslabel1a.Text, main.TiedostoToolStripMenuItem.Text, main.btnOpenfile1.Text})
            ' Single fails the test when no entry, or more than one entry, has the text.
            Dim languageItem As Func(Of String, ToolStripItem) = Function(text) main.UserInterfaceLanguageToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem)().Single(Function(item) item.Text = text)

            ' A file whose name carries a culture is listed under that culture's native name.
            languageItem(New CultureInfo("fi").NativeName).PerformClick()
            Assert.Equal("fi staNoFile", main.statuslabel1a.Text)
            Assert.Equal("fi menuFile", main.TiedostoToolStripMenuItem.Text)
            ' The registry receives the file name alone, without its folder.
            Assert.Equal("SignLab.fi.resx", Registry.GetValue(userPrefsKey, "GuiResx", Nothing))

            ' The default language gives back every default text.
            languageItem("( Default language )").PerformClick()
            Assert.Equal(defaultTexts, texts())

            ' A name that is no culture applies its texts and leaves the formatting culture.
            languageItem("SignLab.Finnish.resx").PerformClick()
            Assert.Equal("Ei tiedostoa", main.statuslabel1a.Text)
            Assert.Equal(culture, Threading.Thread.CurrentThread.CurrentCulture)
        Finally
            If main IsNot Nothing Then main.Close()
            File.Delete(finnishFile)
            File.Delete(noCultureFile)
            ' With no value before the test, the value is deleted rather than written as Nothing.
            ' DeleteValue with False ignores a value that is already gone, and a missing key is
            ' skipped.
            If storedChoice Is Nothing Then
                Using key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Pridelio\Sign Lab", True)
                    If key IsNot Nothing Then key.DeleteValue("GuiResx", False)
                End Using
            Else
                Registry.SetValue(userPrefsKey, "GuiResx", storedChoice)
            End If
        End Try
    End Sub
End Class
