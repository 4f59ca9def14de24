Public Class Splash

    ''' <summary>
    ''' Returns a GDI region handle owned by the caller, which must free it with DeleteObject.
    ''' </summary>
    Private Declare Function CreateRoundRectRgn _
        Lib "gdi32.dll" _
        (ByVal nLeftRect As Integer, _
        ByVal nTopRect As Integer, _
        ByVal nRightRect As Integer, _
        ByVal nBottomRect As Integer, _
        ByVal nWidthEllipse As Integer, _
        ByVal nHeightEllipse As Integer) As IntPtr


    Private Declare Function DeleteObject _
        Lib "gdi32.dll" _
        (ByVal hObject As IntPtr) As Integer

    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub Splash_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Localize()

        'Stacked as transparent each on top of another
        labelTitle.Parent = PictureBox1
        labelAttribution.Parent = PictureBox1

        labelCopyrightNotice.Parent = PictureBox1
        labelInstalledVersion.Parent = PictureBox1
        labelLicensedTo.Parent = PictureBox1
        labelLicenseeName.Parent = PictureBox1
        labelLicenseInfo.Parent = PictureBox1
        labelLicenseType.Parent = PictureBox1
        labelTrademarkNotice.Parent = PictureBox1
        buttonOK.Parent = PictureBox1
    End Sub

    Private Sub Splash_Paint(sender As System.Object, e As PaintEventArgs) Handles Me.Paint
        ' The 11 by 11 ellipse rounds each corner with a radius of about 5 pixels; the +1 covers
        ' the region's exclusive right and bottom edges.
        Dim hRgnWindow As IntPtr = _
            CreateRoundRectRgn(0, 0, Me.Width + 1, _
            Me.Height + 1, 11, 11)
        Me.Region = Region.FromHrgn(hRgnWindow)

        ' Region.FromHrgn does not take ownership of the handle, so it is freed here; skipping
        ' this would leak one GDI region on every paint.
        DeleteObject(hRgnWindow)
    End Sub

    Private Sub Splash_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
        ' Forces a Paint right away so the rounded region applies as soon as the form appears.
        Me.Invalidate()
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' A Nothing argument leaves that label's current text unchanged. The licensee label is the
    ''' exception: both Nothing and "" show the localized unregistered text, so "Acme" displays as
    ''' given but "" does not stay blank.
    ''' </summary>
    Public Sub setInfoFields(ByVal appName$, ByVal versionInfo$, ByVal copyrightNotice$, ByVal trademarkNotice$, ByVal licenseeName$, ByVal licenseInfo$)
        If Not IsNothing(appName) Then
            labelTitle.Text = appName
        End If
        If Not IsNothing(versionInfo) Then
            labelInstalledVersion.Text = versionInfo
        End If
        If Not IsNothing(copyrightNotice) Then
            labelCopyrightNotice.Text = copyrightNotice
        End If
        If Not IsNothing(trademarkNotice) Then
            labelTrademarkNotice.Text = trademarkNotice
        End If
        If Not IsNothing(licenseeName) Then
            If licenseeName.Length > 0 Then
                labelLicenseeName.Text = licenseeName
            Else
                labelLicenseeName.Text = StringEnum.loc.Text(StringEnum.TextId.unregistered)
            End If
        Else
            labelLicenseeName.Text = StringEnum.loc.Text(StringEnum.TextId.unregistered)
        End If
        If Not IsNothing(licenseInfo) Then
            labelLicenseInfo.Text = licenseInfo
        End If
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Closes the splash on the first tick, whether or not OK was pressed.
        Me.Close()
    End Sub

    Private Sub Localize()
        StringEnum.loc.ApplyText(Me.buttonOK, StringEnum.TextId.ok)
        ' The prefix is fixed text; only the suffix is localized, falling back to the English "All
        ' rights reserved."
        Me.labelCopyrightNotice.Text = "Copyright © Pridelio Corporation 2014. " + StringEnum.loc.Text(StringEnum.TextId.allrightsreserved, "All rights reserved.")
        StringEnum.loc.ApplyText(Me.labelTrademarkNotice, StringEnum.TextId.sanakotrademark)
        StringEnum.loc.ApplyText(Me.labelLicensedTo, StringEnum.TextId.licensedto)
        StringEnum.loc.ApplyText(Me.labelLicenseType, StringEnum.TextId.licensetype)
        StringEnum.loc.ApplyText(Me.labelAttribution, StringEnum.TextId.attributiontext)
    End Sub
End Class
