''' <summary>
''' Dialog for picking one window name: the caller adds names with AddWindowName before showing it,
''' then reads SelectedWindowName after it closes. Cancel closes without setting that field.
''' </summary>
Public Class FormWindowSelect
    Public SelectedWindowName As String

    Private Sub FormWindowSelect_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Localize()
        ' The first name is preselected only if names were added before the form loaded; an empty
        ' list is left with no selection.
        If ComboWindowlist.Items.Count > 0 Then
            ComboWindowlist.SelectedIndex = 0
        End If
    End Sub


    Private Sub btnUse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUse.Click
        ' Text holds whatever the combo box currently shows.
        SelectedWindowName = ComboWindowlist.Text
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub ComboWindowlist_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboWindowlist.SelectedIndexChanged

    End Sub

    Private Sub Localize()
        If IsDBNull(StringEnum.loc) Then
            Exit Sub
        End If
        StringEnum.loc.ApplyText(Me, StringEnum.TextId.titleSelectWindow)
        StringEnum.loc.ApplyText(btnUse, StringEnum.TextId.btnSelect)
        StringEnum.loc.ApplyText(btnCancel, StringEnum.TextId.btnCancel)
    End Sub

    Public Sub AddWindowName(ByVal windowName As String)
        ComboWindowlist.Items.Add(windowName)
    End Sub

End Class
