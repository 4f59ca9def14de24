Imports System.IO
Imports System.Xml
Imports Pridelio.ActivationTool
Imports Pridelio.ActivationTool.Core

''' <summary>
''' The licence check that Program.Main runs before the splash. When it shows, it looks in the
''' folder where the activation tool saves licences for a document that the tool's built-in key
''' verifies, for one of swids and not expired, fills licInfo from it and closes. Without one it
''' tells the user and closes, leaving licInfo without a swid.
''' </summary>
Public Class FormLicenseAgent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled from the licence document's elements of the same names.
    ''' </summary>
    Public Class LicInfo
        Public swid As String
        Public timelimited As Boolean
        Public expires As String
        Public unlicensedmode As Integer
        Public daysleft As Integer
        Public edition As String
        Public user As String
    End Class

    Public swids() As String
    Friend licenseFolder As String = ActivationToolForm.LicenseFolder
    Private expiredFound As Boolean

    Public Sub New()
        Me.Text = loc.Text(StringEnum.TextId.licensecheck, "Licence check")
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Size = New Size(300, 80)
        Me.Controls.Add(New Label With {.Text = Me.Text, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        Dim found As LicInfo = FindLicense()
        If IsNothing(found) Then
            If expiredFound Then
                MessageBox.Show(Me, loc.Text(StringEnum.TextId.msgLicExpired), loc.Text(StringEnum.TextId.msgLicTitleActivationRequired), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show(Me, loc.Text(StringEnum.TextId.msgLicNoneFoundActivate), loc.Text(StringEnum.TextId.msgLicTitleActivationRequired), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            Program.licInfo = found
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' The first document in the folder that verifies, names one of swids and has not expired;
    ''' Nothing when there is none.
    ''' </summary>
    Friend Function FindLicense() As LicInfo
        If Not Directory.Exists(licenseFolder) Then
            Return Nothing
        End If
        Dim rsa As New XmlRsaManager()
        For Each licenseFile As String In Directory.GetFiles(licenseFolder, "*.xml")
            Dim doc As New XmlDocument()
            doc.PreserveWhitespace = True
            Try
                doc.Load(licenseFile)
            Catch ex As XmlException
                Continue For
            End Try
            If Not rsa.VerifyXmlSignature(doc) Then
                Continue For
            End If
            Dim found As New LicInfo With {
                .swid = ElementText(doc, "swid"),
                .timelimited = (ElementText(doc, "timelimited") = "true"),
                .expires = ElementText(doc, "expires"),
                .edition = ElementText(doc, "edition"),
                .user = ElementText(doc, "user")}
            If Array.IndexOf(swids, found.swid) < 0 Then
                Continue For
            End If
            If found.timelimited Then
                found.daysleft = (Date.Parse(found.expires).Date - Date.Today).Days
                If found.daysleft < 0 Then
                    expiredFound = True
                    Continue For
                End If
            End If
            Return found
        Next
        Return Nothing
    End Function

    Private Function ElementText(ByVal doc As XmlDocument, ByVal name As String) As String
        Dim nodes As XmlNodeList = doc.GetElementsByTagName(name)
        Return If(nodes.Count = 0, Nothing, nodes(0).InnerText)
    End Function

End Class
