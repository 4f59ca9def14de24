Imports System.Globalization
Imports System.IO
Imports System.Resources
Imports Microsoft.Win32

Public Class ResourceTests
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
                    For Each window As Form In {New DuoSettings(main), New SelectDevice(main), New Splash(), New FormWindowSelect()}
                        window.Show()
                        Application.DoEvents()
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
        Assert.Equal("No file", New Localization(defaultFile).Text(TextId.staNoFile))

        Dim finnishFile As String = Path.Combine(Harness.ProgramFolder, "SignLab.fi.resx")
        File.Copy(defaultFile, finnishFile, True)
        Try
            Assert.Equal("fi", New Localization(finnishFile).CultureID)
        Finally
            File.Delete(finnishFile)
        End Try
    End Sub

    <Fact>
    Public Sub LanguageMenuSwitchesTextsAndStoresTheChoice()
        ' The menu lists the files beside the running executable (under the test runner, its host).
        Dim finnishFile As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "SignLab.fi.resx")
        Using writer As New ResXResourceWriter(finnishFile)
            writer.AddResource("staNoFile", "Ei tiedostoa")
        End Using
        Dim storedChoice As Object = Registry.GetValue(userPrefsKey, "GuiResx", Nothing)
        Dim main As FrmDuoMain = Nothing
        Try
            Harness.Answer(DialogResult.OK, Sub() main = Harness.OpenMainWindow())
            Assert.Equal("No file", main.statuslabel1a.Text)
            Dim finnishItem As ToolStripItem = main.UserInterfaceLanguageToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem)().
                Single(Function(item) item.Text = New CultureInfo("fi").NativeName)

            finnishItem.PerformClick()

            Assert.Equal("Ei tiedostoa", main.statuslabel1a.Text)
            Assert.Equal("SignLab.fi.resx", Registry.GetValue(userPrefsKey, "GuiResx", Nothing))
        Finally
            If main IsNot Nothing Then main.Close()
            File.Delete(finnishFile)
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
