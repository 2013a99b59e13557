' Edits the renaming settings held in Main.Configurations and shows a live preview of a rename
' format applied to one fixed sample game record. On load the controls are filled from the
' settings, and the format profiles are moved into the combo box, so its item list is the only
' copy while the form is open. Each layout or case combo writes its index into the settings at
' once and then calls Preview, which reads the genre and case choices from those settings. Closing
' writes every control back and rebuilds the profile list from the combo items.
Imports System.Text.RegularExpressions
Imports PSPISORenamer.StringFunctions
Public Class AdvConfigs
    Private Sub MyBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Assign configs
        comboBoxRegionLayout.SelectedIndex = Main.Configurations.RegionLayout
        comboBoxGameIDLayout.SelectedIndex = Main.Configurations.GameIDLayout
        comboBoxGenreLayout.SelectedIndex = Main.Configurations.Genrelayout
        comboBoxLangLayout.SelectedIndex = Main.Configurations.Langslayout
        comboBoxCase.SelectedIndex = Main.Configurations.OutputCase
        textBoxSPCharacters.Text = Main.Configurations.SpecialCharacters
        textBoxMove.Text = Main.Configurations.MoveFilesLocation
        checkBoxMove.Checked = Main.Configurations.MoveFiles

        ' Format layout config
        comboBoxFormatsProfile.Items.Clear()

        'Add elements to the combobox
        Dim item As String
        ' Profiles must be copied into the combo box before the list is cleared below. FormClosing
        ' is the only place they are put back.
        For Each item In Main.Configurations.FormatsProfile
            comboBoxFormatsProfile.Items.Add(item)
        Next

        ' Clear configs list
        Main.Configurations.FormatsProfile.Clear()
    End Sub

    Private Sub buttonAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonAdd.Click
        ' Blank or whitespace-only text is ignored. The text is added as typed, untrimmed.
        If Not comboBoxFormatsProfile.Text.Trim = "" Then
            ' Contains compares with string equality, so "ABC" and "abc" can both be stored, but
            ' an exact duplicate is skipped.
            If Not comboBoxFormatsProfile.Items.Contains(comboBoxFormatsProfile.Text) Then
                comboBoxFormatsProfile.Items.Add(comboBoxFormatsProfile.Text)
            End If
        End If
    End Sub

    Private Sub buttonDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonDel.Click
        ' Only text equal to an existing entry removes anything, and the entry removed is that one.
        If Not comboBoxFormatsProfile.Text.Trim = "" Then
            If comboBoxFormatsProfile.Items.Contains(comboBoxFormatsProfile.Text) Then
                comboBoxFormatsProfile.Items.Remove(comboBoxFormatsProfile.Text)
            End If
        End If
    End Sub

    Private Sub checkBoxMove_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkBoxMove.CheckedChanged
        ' Keeps the destination box usable only while moving is switched on.
        textBoxMove.Enabled = checkBoxMove.Checked
    End Sub

    Private Sub comboBoxFormatsProfile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboBoxFormatsProfile.SelectedIndexChanged
        Preview()
    End Sub

    Private Sub comboBoxFormatsProfile_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboBoxFormatsProfile.TextUpdate
        Preview()
    End Sub

    Private Sub comboBoxRegionLayout_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboBoxRegionLayout.SelectedIndexChanged
        ' The setting is updated before Preview because Preview reads layout choices such as
        ' Genrelayout and OutputCase from Main.Configurations, not from the combos.
        Main.Configurations.RegionLayout = comboBoxRegionLayout.SelectedIndex
        Preview()
    End Sub

    Private Sub comboBoxGameIDLayout_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboBoxGameIDLayout.SelectedIndexChanged
        Main.Configurations.GameIDLayout = comboBoxGameIDLayout.SelectedIndex
        Preview()
    End Sub

    Private Sub comboBoxGenreLayout_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboBoxGenreLayout.SelectedIndexChanged
        Main.Configurations.Genrelayout = comboBoxGenreLayout.SelectedIndex
        Preview()
    End Sub

    Private Sub comboBoxLangLayout_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboBoxLangLayout.SelectedIndexChanged
        Main.Configurations.Langslayout = comboBoxLangLayout.SelectedIndex
        Preview()
    End Sub

    Private Sub comboBoxCase_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboBoxCase.SelectedIndexChanged
        Main.Configurations.OutputCase = comboBoxCase.SelectedIndex
        Preview()
    End Sub

    ''' <summary>
    ''' Only refreshes the preview. Preview reads this text box directly, and SpecialCharacters is
    ''' stored only when the form closes.
    ''' </summary>
    Private Sub textBoxSPCharacters_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBoxSPCharacters.TextChanged
        Preview()
    End Sub

    Private Sub Preview()
        ' Create dummy game to play with
        Dim MyTestGame As String = "NPUZ-00077" & vbTab & "US" & vbTab & "PSN" & vbTab & "0756003C" & vbTab & "Urbanix" & vbTab & "Urbanix_USA_PSN_PSP-NRP" & vbTab & "nrp-urbanixu.xxx" & vbTab & "2011-01-30" & vbTab & "NRP" & vbTab & "Good" & vbTab & "Action » General" & vbTab & "Minis" & vbTab & "Nordcurrent" & vbTab & "English, French, Spanish" & vbTab & "ISO" & vbTab & "0756003C" & vbTab & "1" & vbTab & "6.60"
        Dim sampleFormat As String = comboBoxFormatsProfile.Text

        'Smart Renaming
        sampleFormat = StringFunctions.Replace(sampleFormat, "%ID%", Main.getIDLayout((MyTestGame.Split(vbTab))(0)), StringComparison.CurrentCultureIgnoreCase)
        sampleFormat = StringFunctions.Replace(sampleFormat, "%REGION%", Main.getRegionLayout((MyTestGame.Split(vbTab))(1)), StringComparison.CurrentCultureIgnoreCase)
        sampleFormat = StringFunctions.Replace(sampleFormat, "%SOURCE%", (MyTestGame.Split(vbTab))(2), StringComparison.CurrentCultureIgnoreCase)

        sampleFormat = StringFunctions.Replace(sampleFormat, "%CRC32%", (MyTestGame.Split(vbTab))(3), StringComparison.CurrentCultureIgnoreCase)
        sampleFormat = StringFunctions.Replace(sampleFormat, "%NAME%", (MyTestGame.Split(vbTab))(4), StringComparison.CurrentCultureIgnoreCase)
        sampleFormat = StringFunctions.Replace(sampleFormat, "%DIRNAME%", (MyTestGame.Split(vbTab))(5), StringComparison.CurrentCultureIgnoreCase)
        ' The placeholder extension is dropped, so "nrp-urbanixu.xxx" becomes "nrp-urbanixu".
        sampleFormat = StringFunctions.Replace(sampleFormat, "%FILENAME%", (MyTestGame.Split(vbTab))(6).Replace(".xxx", ""), StringComparison.CurrentCultureIgnoreCase)
        sampleFormat = StringFunctions.Replace(sampleFormat, "%DATE%", (MyTestGame.Split(vbTab))(7), StringComparison.CurrentCultureIgnoreCase)
        sampleFormat = StringFunctions.Replace(sampleFormat, "%GROUP%", (MyTestGame.Split(vbTab))(8), StringComparison.CurrentCultureIgnoreCase)
        sampleFormat = StringFunctions.Replace(sampleFormat, "%DUMP%", (MyTestGame.Split(vbTab))(9), StringComparison.CurrentCultureIgnoreCase)

        'GameGenre
        Select Case Main.Configurations.Genrelayout
            Case 0
                sampleFormat = StringFunctions.Replace(sampleFormat, "%GENRE%", (MyTestGame.Split(vbTab))(10), StringComparison.CurrentCultureIgnoreCase)
            Case 1
                ' Keeps the part before the "»" with all spaces removed. "Action » General" gives
                ' "Action".
                sampleFormat = StringFunctions.Replace(sampleFormat, "%GENRE%", (MyTestGame.Split(vbTab))(10).Split("»"c)(0).Replace(" ", ""), StringComparison.CurrentCultureIgnoreCase)
            Case 2
                ' Matches the "»", one whitespace character and the following letters or digits.
                ' "Action » General" gives "» General", which becomes "General" after the "»" is
                ' removed and the text is trimmed. If there is no match, or Genrelayout is outside
                ' 0 to 2, %GENRE% stays in the text until the cleanup below.
                Dim myGenreRegEx As Match = Regex.Match((MyTestGame.Split(vbTab))(10), "[»]\s[A-Za-z0-9]*", RegexOptions.None)
                If myGenreRegEx.Success Then sampleFormat = StringFunctions.Replace(sampleFormat, "%GENRE%", myGenreRegEx.Value.Replace("»", "").Trim, StringComparison.CurrentCultureIgnoreCase)
        End Select

        sampleFormat = StringFunctions.Replace(sampleFormat, "%TAG%", (MyTestGame.Split(vbTab))(11), StringComparison.CurrentCultureIgnoreCase)
        sampleFormat = StringFunctions.Replace(sampleFormat, "%PUBLISHER%", (MyTestGame.Split(vbTab))(12), StringComparison.CurrentCultureIgnoreCase)
        sampleFormat = StringFunctions.Replace(sampleFormat, "%LANG%", Main.getLangsLayout((MyTestGame.Split(vbTab))(13)), StringComparison.CurrentCultureIgnoreCase)

        sampleFormat = StringFunctions.Replace(sampleFormat, "%FORMAT%", (MyTestGame.Split(vbTab))(14), StringComparison.CurrentCultureIgnoreCase)
        sampleFormat = StringFunctions.Replace(sampleFormat, "%VCRC32%", (MyTestGame.Split(vbTab))(15), StringComparison.CurrentCultureIgnoreCase)
        sampleFormat = StringFunctions.Replace(sampleFormat, "%PL%", (MyTestGame.Split(vbTab))(16), StringComparison.CurrentCultureIgnoreCase)
        sampleFormat = StringFunctions.Replace(sampleFormat, "%FW%", (MyTestGame.Split(vbTab))(17), StringComparison.CurrentCultureIgnoreCase)

        'Cleanups
        sampleFormat = sampleFormat.Replace("%", "").Replace("  ", " ").Trim

        sampleFormat = trimSPCharacters(sampleFormat, textBoxSPCharacters.Text)

        ' An OutputCase outside 0 to 2 leaves the preview box showing its previous text.
        Select Case Main.Configurations.OutputCase
            Case 0
                textBoxFormatsProfilePreview.Text = sampleFormat
            Case 1
                textBoxFormatsProfilePreview.Text = sampleFormat.ToUpper
            Case 2
                textBoxFormatsProfilePreview.Text = sampleFormat.ToLower
        End Select
    End Sub

    ''' <summary>
    ''' This runs every time the form closes, so choices made in the dialog are always kept. The
    ''' live-updated combos are written again here along with the fields that were not yet saved.
    ''' </summary>
    Private Sub Configs_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Update Configs
        Main.Configurations.RegionLayout = comboBoxRegionLayout.SelectedIndex
        Main.Configurations.GameIDLayout = comboBoxGameIDLayout.SelectedIndex
        Main.Configurations.Genrelayout = comboBoxGenreLayout.SelectedIndex
        Main.Configurations.Langslayout = comboBoxLangLayout.SelectedIndex
        Main.Configurations.OutputCase = comboBoxCase.SelectedIndex
        Main.Configurations.SpecialCharacters = textBoxSPCharacters.Text
        Main.Configurations.MoveFiles = checkBoxMove.Checked
        Main.Configurations.MoveFilesLocation = textBoxMove.Text

        ' Format layout config
        Main.Configurations.FormatsProfile.Clear()
        ' The profiles are rebuilt in combo order. Because Load emptied the list, any entry
        ' removed here with Del is gone for good.
        For i = 0 To comboBoxFormatsProfile.Items.Count - 1
            Main.Configurations.FormatsProfile.Add(comboBoxFormatsProfile.Items(i).ToString)
        Next
    End Sub

End Class
