Option Strict On
Option Explicit On


Namespace My

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "12.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Public NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("-1")> _
        Public Property VideoDevice1() As Integer
            Get
                Return CType(Me("VideoDevice1"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("VideoDevice1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("-1")> _
        Public Property AudioDevice1() As Integer
            Get
                Return CType(Me("AudioDevice1"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("AudioDevice1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("-1")> _
        Public Property Videosize1() As Integer
            Get
                Return CType(Me("Videosize1"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Videosize1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("-1")> _
        Public Property Videosubtype1() As Integer
            Get
                Return CType(Me("Videosubtype1"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Videosubtype1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("-1")> _
        Public Property Videoformat1() As Integer
            Get
                Return CType(Me("Videoformat1"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Videoformat1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("af_default")> _
        Public Property Audioformat1() As VidGrab.TAudioFormat
            Get
                Return CType(Me("Audioformat1"), VidGrab.TAudioFormat)
            End Get
            Set(ByVal value As VidGrab.TAudioFormat)
                Me("Audioformat1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property AudioCompressor1() As Integer
            Get
                Return CType(Me("AudioCompressor1"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("AudioCompressor1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("rm_AVI")> _
        Public Property Recordingmethod1() As VidGrab.TRecordingMethod
            Get
                Return CType(Me("Recordingmethod1"), VidGrab.TRecordingMethod)
            End Get
            Set(ByVal value As VidGrab.TRecordingMethod)
                Me("Recordingmethod1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
                 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property Videocompressor1() As Integer
            Get
                Return CType(Me("Videocompressor1"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Videocompressor1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Storagepath() As String
            Get
                Return CType(Me("Storagepath"), String)
            End Get
            Set(ByVal value As String)
                Me("Storagepath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("mms://0.0.0.0:10500")> _
        Public Property TeacherURL() As String
            Get
                Return CType(Me("TeacherURL"), String)
            End Get
            Set(ByVal value As String)
                Me("TeacherURL") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("3600")> _
        Public Property Recordingtimer() As Integer
            Get
                Return CType(Me("Recordingtimer"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Recordingtimer") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property IsPassword() As Boolean
            Get
                Return CType(Me("IsPassword"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("IsPassword") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("gbrY7UQujsOJZ7UDkbPyiP==")> _
        Public Property Password() As String
            Get
                Return CType(Me("Password"), String)
            End Get
            Set(ByVal value As String)
                Me("Password") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("V2EyhiEbSKpDuOcxvpUABg==")> _
        Public Property Password2() As String
            Get
                Return CType(Me("Password2"), String)
            End Get
            Set(ByVal value As String)
                Me("Password2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property Framerate() As Double
            Get
                Return CType(Me("Framerate"), Double)
            End Get
            Set(ByVal value As Double)
                Me("Framerate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
                 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property Enablestream() As Boolean
            Get
                Return CType(Me("Enablestream"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Enablestream") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property Enablepip() As Boolean
            Get
                Return CType(Me("Enablepip"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Enablepip") = value
            End Set
        End Property


        <Global.System.Configuration.UserScopedSettingAttribute(),
        Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
        Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property CallUpgrade() As Boolean
            Get
                Return CType(Me("CallUpgrade"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CallUpgrade") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property UserModifiedSettings() As Boolean
            Get
                Return CType(Me("UserModifiedSettings"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("UserModifiedSettings") = value
            End Set
        End Property

        Private Sub MySettings_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles Me.PropertyChanged
            'this event gets raised every time a property is changed.
            My.Settings.Save()
        End Sub

        Private Sub MySettings_SettingsLoaded(sender As Object, e As System.Configuration.SettingsLoadedEventArgs) Handles Me.SettingsLoaded
            'This event gets raised as soon as the settings have been loaded at startup, or restored to default in the options.
        End Sub

        Private isoStore As System.IO.IsolatedStorage.IsolatedStorageFile = IO.IsolatedStorage.IsolatedStorageFile.GetStore(IO.IsolatedStorage.IsolatedStorageScope.Machine Or
                                                                                                                        IO.IsolatedStorage.IsolatedStorageScope.Assembly, Nothing, Nothing)

        Private xmlMachineSettings As XElement = Nothing
        Private Const settingsFileName As String = "pridelio_signlab_settings.xml"

        Public Function copyMachineSettingsToUserSettings() As Boolean

            If Not loadMachineSettingsToVariable() Then
                MessageBox.Show(loc.Text(StringEnum.TextId.settingsDefaultNotLoaded, "Default settings could not be loaded."),
                                loc.Text(StringEnum.TextId.settingsErrorLoading, "Error loading settings"),
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                Return False
            End If

            Try
                Dim mySettingsProperties() As Reflection.PropertyInfo = Me.GetType.GetProperties(System.Reflection.BindingFlags.DeclaredOnly Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Public)
                Dim machineSetting As String = ""

                For Each Setting In mySettingsProperties
                    If Setting.Name = "UserModifiedSettings" Then
                        Continue For
                    End If
                    machineSetting = getMachineSetting(Setting.Name)
                    If machineSetting.Equals("") Then
                        Continue For
                    End If
                    If (TypeOf Me(Setting.Name) Is Integer) And Not machineSetting.Equals("") Then
                        Me(Setting.Name) = CInt(machineSetting)
                    ElseIf TypeOf Me(Setting.Name) Is VidGrab.TAudioFormat Then
                        Me(Setting.Name) = CType([Enum].Parse(GetType(VidGrab.TAudioFormat), machineSetting), VidGrab.TAudioFormat)
                    ElseIf TypeOf Me(Setting.Name) Is VidGrab.TRecordingMethod Then
                        Me(Setting.Name) = CType([Enum].Parse(GetType(VidGrab.TRecordingMethod), machineSetting), VidGrab.TRecordingMethod)
                    Else
                        Me(Setting.Name) = CTypeDynamic(machineSetting, Setting.PropertyType)
                    End If
                Next
            Catch ex As Exception
                MessageBox.Show(loc.Text(StringEnum.TextId.settingsErrorLoading, "Error loading settings."),
                                loc.Text(StringEnum.TextId.settingsErrorLoading, "Error loading settings"),
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                Return False
            End Try
            Return True
        End Function

        Private Function loadMachineSettingsToVariable() As Boolean
            If Not isoStore.FileExists(settingsFileName) Then
                Return False
            End If

            Dim iso_file As IO.IsolatedStorage.IsolatedStorageFileStream = Nothing

            Try
                iso_file = New IO.IsolatedStorage.IsolatedStorageFileStream(settingsFileName,
                             IO.FileMode.Open, isoStore)
                xmlMachineSettings = XElement.Load(iso_file)
                iso_file.Close()
            Catch ex As Exception
                iso_file?.Close()
                settingsFileCorrupt()
                Return False
            End Try
            Return True
        End Function

        Public Function copyUserSettingsToMachineSettings() As Boolean
            Dim mySettingsProperties() As Reflection.PropertyInfo = Me.GetType.GetProperties(System.Reflection.BindingFlags.DeclaredOnly Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Public)

            For Each Setting In mySettingsProperties
                If Setting.Name = "UserModifiedSettings" Then
                    Continue For
                End If
                setMachineSetting(Setting.Name, Me(Setting.Name).ToString())
            Next
            Return storeSettingsToIsolatedStorage()
        End Function

        Private Function storeSettingsToIsolatedStorage() As Boolean

            If IsNothing(xmlMachineSettings) Then
                MessageBox.Show(loc.Text(StringEnum.TextId.settingsErrorSaving, "Error saving settings."),
                                loc.Text(StringEnum.TextId.settingsErrorSaving, "Error saving settings"),
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                Return False
            End If

            Dim iso_file As IO.IsolatedStorage.IsolatedStorageFileStream = Nothing

            Dim settings As New System.Xml.XmlWriterSettings()
            settings.Indent = True
            Dim writer As System.Xml.XmlWriter = Nothing

            Try
                iso_file = New IO.IsolatedStorage.IsolatedStorageFileStream(settingsFileName,
                             IO.FileMode.Create, isoStore)
                writer = System.Xml.XmlWriter.Create(iso_file, settings)
                xmlMachineSettings.Save(writer)
                writer.Flush()
                writer.Close()

                iso_file.Close()
            Catch ex As Exception
                writer?.Flush()
                writer?.Close()
                iso_file?.Close()
                settingsFileCorrupt()
                Return False
            End Try

            Return True
        End Function

        Private Sub setMachineSetting(setting As String, value As String)

            If IsNothing(xmlMachineSettings) Then
                xmlMachineSettings = New XElement("Settings")
            End If

            If IsNothing(xmlMachineSettings.Element(setting)) Then
                xmlMachineSettings.Add(New XElement(setting, value))
            Else
                xmlMachineSettings.SetElementValue(setting, value)
            End If
        End Sub

        Private Function getMachineSetting(setting As String) As String

            If IsNothing(xmlMachineSettings) Then
                Return ""
            End If

            If IsNothing(xmlMachineSettings.Element(setting)) Then
                settingsFileCorrupt()
                Return ""
            Else
                Return xmlMachineSettings.Element(setting).Value
            End If
        End Function

        ''' <summary>
        ''' Should not happen, unless the settings file has been manually edited or corrupted
        ''' </summary>
        Private Sub settingsFileCorrupt()
            ' .NET keeps the store's folder in m_RootDir, Mono in directory.
            Dim flags As Reflection.BindingFlags = System.Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
            Dim location As String = If(isoStore.GetType.GetField("m_RootDir", flags), isoStore.GetType.GetField("directory", flags)) _
                .GetValue(isoStore).ToString
            If MessageBox.Show(loc.Text(StringEnum.TextId.settingsFileCorrupt, "Settings file corrupt! Do you want to delete and rewrite it?"),
                               loc.Text(StringEnum.TextId.settingsReadingError, "Problem reading settings file"),
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Error) = Windows.Forms.DialogResult.Yes Then

                Try
                    isoStore.DeleteFile(settingsFileName)
                Catch ex As Exception
                    MessageBox.Show(loc.Text(StringEnum.TextId.settingsFileCouldntBeDeleted, "Couldn't delete settings file located at: ") & location,
                                    loc.Text(StringEnum.TextId.settingsErrorDeleting, "Error deleting settings file"),
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Error)
                End Try
            End If
        End Sub

    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.Duo_Advanced.My.MySettings
            Get
                Return Global.Duo_Advanced.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
