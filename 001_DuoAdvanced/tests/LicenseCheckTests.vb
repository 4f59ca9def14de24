Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.Xml

Public Class LicenseCheckTests
    ''' <summary>
    ''' Creates a fresh temporary folder holding a license.xml whose content is the same either way;
    ''' with sign set, an enveloped XML signature is appended under the root. The folder is returned
    ''' so a license agent can be pointed at it.
    ''' </summary>
    Private Function LicenseFolderWith(ByVal sign As Boolean) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim doc As New XmlDocument()
        doc.LoadXml("<license><swid>SGNL1</swid><timelimited>false</timelimited><user>Forger</user></license>")
        If sign Then
            ' Signed with a key of its own, which the program's built-in key does not verify.
            Dim signer As New SignedXml(doc) With {.SigningKey = New RSACryptoServiceProvider(1024)}
            ' An empty URI references the whole document, and the enveloped transform keeps the
            ' Signature element out of the digest, so the signature can sit inside the element it
            ' signs.
            Dim reference As New Reference("")
            reference.AddTransform(New XmlDsigEnvelopedSignatureTransform())
            signer.AddReference(reference)
            signer.ComputeSignature()
            doc.DocumentElement.AppendChild(doc.ImportNode(signer.GetXml(), True))
        End If
        doc.Save(Path.Combine(folder, "license.xml"))
        Return folder
    End Function

    <Fact>
    Public Sub ForgedLicencesAreRefused()
        loc = New Localization(Path.Combine(ProgramFolder, "SignLab.resx"))
        ' Both the unsigned and the self-signed license must make FindLicense return Nothing.
        For Each signed As Boolean In {False, True}
            Dim agent As New FormLicenseAgent With {.swids = Program.swids, .licenseFolder = LicenseFolderWith(signed)}
            Assert.Null(agent.FindLicense())
        Next
    End Sub

    <Fact>
    Public Sub WithoutLicenceTheCheckTellsTheUserAndLeavesNoSwid()
        loc = New Localization(Path.Combine(ProgramFolder, "SignLab.resx"))
        Program.licInfo = New FormLicenseAgent.LicInfo
        DialogsSeen.Clear()
        Dim agent As New FormLicenseAgent With {.swids = Program.swids, .licenseFolder = LicenseFolderWith(True)}
        ' Answer closes each message box with OK while the agent window runs. The check must then
        ' leave swid unset and must have shown the no-license text.
        Answer(DialogResult.OK, Sub() Application.Run(agent))
        Assert.Null(Program.licInfo.swid)
        Assert.Contains(DialogsSeen, Function(seen) seen.Contains(loc.Text(StringEnum.TextId.msgLicNoneFoundActivate)))
    End Sub
End Class
