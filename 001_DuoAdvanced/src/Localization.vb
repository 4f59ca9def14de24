Imports System.IO
Imports System.Resources
Imports System.Windows.Forms
Imports System.Globalization

Class Localization
    Private Texts As Resources.ResXResourceSet
    Public CultureID As String
    ' Constructor, use resource file and its filename to get culture id
    ' If does not exist, use current UI culture
    Public Sub New()
        CultureID = CultureInfo.CurrentUICulture.Name
    End Sub

    ''' <summary>
    ''' Culture comes from the second dot-separated part of the name, so "texts.fi-FI.resx" gives
    ''' "fi-FI".
    ''' </summary>
    Public Sub New(ByVal resxFileName As String)
        ' An empty name leaves Texts Nothing, so every lookup falls back.
        If String.IsNullOrEmpty(resxFileName) Then
            Exit Sub
        End If
        ' A name without a dot throws after Texts is loaded, which leaves texts usable and
        ' CultureID the current UI culture.
        Try
            ' Try to read resource file
            Texts = New Resources.ResXResourceSet(resxFileName)
            ' If successfull, get culture name
            Dim cultureString As String = Path.GetFileName(resxFileName).Split(CChar("."))(1)
            ' Check if valid culture identifier
            If (IsValidCultureIdentifier(cultureString)) Then
                CultureID = cultureString
            Else
                CultureID = CultureInfo.CurrentUICulture.Name
            End If
        Catch
            ' As with an unknown culture, the current UI culture is taken.
            CultureID = CultureInfo.CurrentUICulture.Name
        End Try
    End Sub
    ' Check that given string is proper culture id
    Private Function IsValidCultureIdentifier(ByVal cultureName As String) As Boolean
        Return CultureInfo.GetCultures(CultureTypes.AllCultures).Any(Function(culture) culture.Name = cultureName)
    End Function

    Public Sub ApplyText(ByVal myMenuItem As ToolStripMenuItem, ByVal myTextID As StringEnum.TextId)
        If Not IsNothing(Texts) Then
            ' Keys must match TextId member names, and a missing or empty entry keeps the current
            ' text.
            Dim translation As String = Texts.GetString(myTextID.ToString)
            If String.IsNullOrEmpty(translation) Then
                myMenuItem.Text = myMenuItem.Text
            Else
                myMenuItem.Text = translation
            End If
        Else
            'Element not translated - ignore
        End If
    End Sub

    Public Sub ApplyText(ByVal myControl As Control, ByVal myTextID As StringEnum.TextId)
        If Not IsNothing(Texts) Then
            Dim translation As String = Texts.GetString(myTextID.ToString)
            If String.IsNullOrEmpty(translation) Then
                myControl.Text = myControl.Text
            Else
                myControl.Text = translation
            End If
        Else
            'Element not translated - ignore
        End If
    End Sub

    Public Function Text(ByRef myTextID As StringEnum.TextId) As String
        If Not IsNothing(Texts) Then
            ' A missing key returns Nothing, and an empty string comes back only when no file is
            ' loaded.
            Return Texts.GetString(myTextID.ToString)
        Else
            Return String.Empty
        End If
    End Function

    Public Function Text(ByVal myTextID As StringEnum.TextId, ByVal myAlternativeText As String) As String
        If Not IsNothing(Texts) Then
            Dim translation As String = Texts.GetString(myTextID.ToString)
            translation = If(String.IsNullOrEmpty(translation), myAlternativeText, translation)
            Return translation
        Else
            Return myAlternativeText
        End If
    End Function

    Public Function FindFirstText(ByVal myTextIDPrefix As String) As String
        If Not IsNothing(Texts) Then
            Dim entry As DictionaryEntry
            For Each entry In Texts
                ' The first key with the prefix in the set's enumeration order wins.
                If entry.Key.ToString.StartsWith(myTextIDPrefix) Then
                    Return CStr(entry.Value)
                End If
            Next
            Return String.Empty
        Else
            Return String.Empty
        End If
    End Function
End Class
