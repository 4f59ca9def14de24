''' <summary>
''' Declares the identifiers for the program's user-facing text (menus, tabs, tooltips, check boxes,
''' status lines, error and message-box texts, file-dialog titles and filters, and licensing
''' messages), together with one module-wide Localization variable. Because members of a Visual
''' Basic Module are shared and visible across the project without qualification, both TextId and
''' loc can be named directly from any other code.
''' </summary>
Module StringEnum
    ''' <summary>
    ''' No explicit values are given, so each member's number is its position counted from zero.
    ''' Inserting, removing or reordering a member renumbers every member after it, and any code
    ''' that stores or compares the numeric values would then see different entries.
    ''' </summary>
    Public Enum TextId
        ''' <summary>
        ''' First member, so its value is 0; the next member is 1, and so on down the list.
        ''' </summary>
        menuFile
        menuFileOpen1
        menuFileOpen2
        menuShowSaveFolder
        menuExit
        menuEdit
        menuSettings
        menuCaptureDevices
        menuCompressOnTheFly
        menuShow
        menuShowFull
        menuShowHalf
        menuFunction
        menuPlayback
        menuRecording
        menuTrimming
        menuTransmit
        menuNetworkMedia
        menuTeacher
        menuOtherSource
        menuHelp
        menuHelpShow
        menuHelpAbout
        menuHelpTechData
        menuStop
        ''' <summary>
        ''' Tab titles begin here. The 25 menu identifiers above take values 0 to 24, so tabPlayback
        ''' is 25.
        ''' </summary>
        tabPlayback
        tabRecording
        tabTrimming
        tabTransmitting
        ''' <summary>
        ''' Tooltip identifiers, and the tick, option, label and btn members that follow, are
        ''' grouped roughly by the tab whose controls they label.
        ''' </summary>
        tipMute
        tipVolume
        tipPlay
        tipPause
        tipNextFrame
        tipSlowDown
        tipStop
        tipPlay2
        tipPause2
        tipStop2
        tipGoTransmit
        tipSync
        tipReset
        tipTimeLine
        ''' <summary>
        ''' tickSync and btnReset sit among the tip members, so position in the list does not
        ''' strictly follow the name prefix.
        ''' </summary>
        tickSync
        btnReset
        tipSideTone
        tipRecVolume
        tipRecord
        tipRecPause
        tipRecStop
        tipMirror
        tipAutoPause
        tipAutoStart
        tipHideCamView
        tipSubtitle
        tipMaxSubtitle
        tipClearSubtitle
        tipCaptureOption
        tipCaptureScreen
        tipCaptureWindow
        tipPip
        tipPipSize
        tipAppWindow
        tipAppWinStop
        tipMixAudio
        tipAppHiddenWin
        tickMirror
        tickAutoPause
        tickAutoStart
        tickHideCamView
        tickSubtitle
        optionAudioVideo
        optionAudio
        optionVideo
        labelCaptureOption
        labelCaptureScreen
        tickCaptureScreen
        tickCaptureWindow
        labelAddOption
        btnPip
        btnMixAudio
        btnCaptureWindow
        btnCaptureWindowStop
        pipSizeSmall
        pipSizeNormal
        pipSizeLarge
        pipSizeFullFrame
        tickIncludeHidden
        labelBeginning
        labelEnd
        tickRemoveAudio
        tickRemoveVideo
        btnSaveFile
        labelLength
        btnTrimSet
        btnTrimReset
        labelTrimNote
        tipTransmitStart
        tipTransmitStop
        tipTransmitOption
        tipTransmitAddress
        labelClientsConnected
        labelTransmitOption
        tipTransmitPause
        ''' <summary>
        ''' Settings-dialog texts start here, followed by the capture-device and window-selection
        ''' dialogs.
        ''' </summary>
        titleSettings
        labelGeneralSettings
        labelVideoSettings
        labelAudioSettings
        labelSaveFolder
        labelSaveFormat
        labelMaxSaveLength
        labelTeacherUrl
        tickAllowTransmit
        tickAllowPiP
        labelVideoSource
        labelVideoCompression
        labelVideoSubType
        labelVideoSize
        labelFrameRate
        labelAudioSource
        labelAudioCompression
        btnApply
        btnClose
        btnRefreshLists
        tickSecureSettings
        labelPassword
        labelPasswordRetype
        btnOK
        titleCaptureDevices
        labelCaptureDevicesLegend
        titleSelectWindow
        btnSelect
        btnCancel
        ''' <summary>
        ''' Status texts use the sta prefix; staSaveComplete and its neighbours appear further down,
        ''' so not every sta member is in this block.
        ''' </summary>
        staPaused
        staNoFile
        staStopped
        staPlaying
        staReversing
        staOpening
        staTransmitting
        staPreview
        staRecReady
        staRecording
        staVideoAudio
        ''' <summary>
        ''' Validation errors for the settings dialog, followed by message-box texts and their
        ''' titles (msgTitle members).
        ''' </summary>
        errSelectSaveFolder
        errSelectAudioSource
        errSelectAudioCompression
        errSelectVideoSource
        errSelectVideoCompression
        btnBrowse
        msgSettingsTampered
        msgPasswordEmpty
        msgPasswordRetypeEmpty
        msgPasswordRetypeMismatch
        msgPasswordSet
        msgPasswordUnset
        msgPasswordMismatch
        msgErrorCode
        msgWannaStopExecution
        msgTitleError
        msgTitlePassword
        labelVideoComponent
        labelVideoCodecLeft
        labelVideoCodecRight
        labelAudioCodecLeft
        labelAudioCocecRight
        msgTitleTechInfo
        ''' <summary>
        ''' Aspect-ratio, full-screen and save-progress entries come after the message block instead
        ''' of beside the other menu and sta members. Moving them next to those members would
        ''' renumber everything that follows.
        ''' </summary>
        menuAspectRatio
        menuAspectRatioScaled
        menuAspectRatioOriginal
        menuAspectRatioStretched
        menuFullScreen
        menuCloseFile
        staSaveComplete
        staSavingCompressing
        staSavingCompressingPercent
        msgStreamAddress
        msgWannaStopReceive
        msgTitleStopReceive
        msgPlaybackDeviceNotAvailable
        msgVideoDeviceError
        msgOutOfStorageSpace
        msgTitleOutofStorageSpace
        msgPipNotAvailableForAudio
        msgWannaStopTransmitting
        msgTitleStopTransmit
        msgStopTransmissionFirst
        msgCannotSaveWithSameName
        msgCompressNote
        msgTitleNote
        msgCancelAllNote
        labelUrl
        ''' <summary>
        ''' Language-related, file-dialog and launch entries continue the list in the same
        ''' zero-based sequence.
        ''' </summary>
        defaultGuiLanguage
        titleOpenFile
        titleSaveFile
        titleSaveFileAs
        filterOpenVideoAudio
        filterSaveVideo
        filterSaveAudio
        msgLaunchFailed
        menuGuiLanguage
        unregistered
        ''' <summary>
        ''' The numbers inside these ATErr names are part of the identifiers only. The enum value of
        ''' each member still comes from its position in the list, not from the digits in its name.
        ''' </summary>
        ATErr001CommonUnspecified
        ATErr002CommonInvalidCredentials
        ATErr100TokenIsNotValid
        ATErr101TokenDoesNotExist
        ATErr102TokenIsEmpty
        ATErr103TokenActivationsLimit
        ATErr104TokenNotValidForThisProduct
        ATErr105TokenIsUsedForOtherUser
        ATErr106TokenAlreadyBound
        ATErr200InstallationExist
        ATErr201InstallationNotFound
        ATErr202InstallationMoreThanOneExist
        ATErr203InstallationIsSignedWithAnoherKey
        ATErr204InstallationSigningFailed
        ATErr205AlreadyCancelled
        ATErr300ResignedLicenseInvalidXML
        ATErr402UserAuthenticationFailed
        ATErr403AccountIsDeleted
        ATErr500CannotConnect
        ATErr501CannotReadLicence
        ATErr502CannotDeleteLicense
        ATErr504CannotDeleteInstallationFile
        ATErr505InstallationFileMissingId
        ATErr506CannotReadCMID
        ATErr507CannotCreateLicenseFolder
        ATErr508CannotUpdateInstallationsFile
        ATErr509ReqFileCreatedSuccessfully
        ATErr510OfflineProcessCanceled
        ATErr511InvalidResponseFromWS
        ATErr512CMIDVerificationFailed
        ATErr513CannotParseInstallationId
        ATErr514InvalidXml
        ATErr515XmlSignatureVerificationFailed
        ATErr516CannotCreateFileFolder
        ATErr517CannotSaveLicense
        ATErr518NoAccessToLicensesFolder
        ATErr519NoAccessToInstallationsFileFolder
        ''' <summary>
        ''' Placed after the numbered ATErr members, it is still counted by position like any other
        ''' member.
        ''' </summary>
        ATErrNoErrorMessage
        ''' <summary>
        ''' Licensing messages and labels. The lic and msgLic prefixes are mixed with plain
        ''' lowercase names such as licensecheck and refresh.
        ''' </summary>
        msgLicActivateAnother
        msgLicActivationProcessError
        msgLicExpirationReminder
        msgLicExpired
        msgLicNoneFoundActivate
        msgLicTitleActivationRequired
        msgLicNoTrialActivate
        licDaysLeft
        licensecheck
        licensedto
        licensetype
        licFreeTrial
        licLimitedFree
        licNoLicense
        licPermanent
        licTimeLimited
        refresh
        statReady
        ok
        allrightsreserved
        sanakotrademark
        attributiontext
        ''' <summary>
        ''' Window-button tooltips, the licenses menu and source labels continue the list.
        ''' </summary>
        tipClose
        tipMinimize
        menuLicenses
        labelSaveFolderLegend
        tipTransmitPlay
        labelSource
        labelFile
        labelVideoCapture
        labelScreenCapture
        staReceivingData
        ''' <summary>
        ''' Default-settings load and save texts and their error messages.
        ''' </summary>
        btnDefaultSettingsLoad
        btnDefaultSettingsSave
        lblDefaultSettings
        settingsSaveDefault
        settingsDefaultSettings
        settingsDefaultSaved
        settingsLoadDefault
        settingsDefaultLoaded
        settingsDefaultNotLoaded
        settingsErrorLoading
        settingsErrorSaving
        settingsFileCorrupt
        settingsReadingError
        settingsFileCouldntBeDeleted
        settingsErrorDeleting
        ''' <summary>
        ''' Last two members; tipchkPoistavideo is the final entry and has value 288, since 289
        ''' members are declared.
        ''' </summary>
        tipchkPoistaaanet
        tipchkPoistavideo
    End Enum

    ''' <summary>
    ''' Declared without New, so it holds Nothing until some other code assigns an instance. Any
    ''' member access on loc before that raises a NullReferenceException.
    ''' </summary>
    Public loc As Localization
End Module
