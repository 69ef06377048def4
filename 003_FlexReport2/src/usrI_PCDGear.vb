''' <summary>
''' Lets the user choose three XML file paths and a divider value, and pick which of six K codes are
''' imported, keeping all of it in AppSettings. Load reads every key and falls back to defaults for
''' the two six-part pipe lists. It then fills the checkboxes, text boxes and localized labels. Each
''' checkbox controls the visibility of the text box with the same number, both at load and through
''' its CheckedChanged handler. Save writes the same keys back in the same pipe format and then
''' persists the settings, so a later Load sees what was last saved.
''' </summary>
Public Class usrI_PCDGear
    Private Sub usrI_PCDGear_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim tmparr() As String

        txtFile1.Text = AppSettings.GetSetting("PCDGearProfileHelix")
        txtFile2.Text = AppSettings.GetSetting("PCDGearAdjacentPitchRunout")
        txtFile3.Text = AppSettings.GetSetting("PCDGearIndividualPitchRunout")
        txtDivider.Text = AppSettings.GetSetting("PCDGearDivider")

        ' ========================================================================================
        ' legge campi traccia da intestazione
        ' 20241018
        ' ========================================================================================
        tmparr = AppSettings.GetSetting("PCDGearTFImport").Split("|")
        ' Any stored value that does not split into exactly six parts is replaced with all flags
        ' on, so the index reads below never go out of range.
        If (tmparr.Count <> 6) Then
            tmparr = New String("1|1|1|1|1|1").Split("|")
        End If

        ' Only the exact text "1" checks a box; any other part, such as "0", leaves it unchecked.
        ' Setting Checked raises CheckedChanged only when the value actually changes.
        If (tmparr(0) = "1") Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If

        If (tmparr(1) = "1") Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If

        If (tmparr(2) = "1") Then
            CheckBox3.Checked = True
        Else
            CheckBox3.Checked = False
        End If

        If (tmparr(3) = "1") Then
            CheckBox4.Checked = True
        Else
            CheckBox4.Checked = False
        End If

        If (tmparr(4) = "1") Then
            CheckBox5.Checked = True
        Else
            CheckBox5.Checked = False
        End If

        If (tmparr(5) = "1") Then
            CheckBox6.Checked = True
        Else
            CheckBox6.Checked = False
        End If
        ' fine

        ' ========================================================================================
        ' legge campi traccia K
        ' 20241102
        ' ========================================================================================
        tmparr = AppSettings.GetSetting("PCDGearTF").Split("|")
        ' Same six-part check as the flags. A code that itself contains "|" is saved as more than
        ' six parts, so the whole list reverts to these defaults on the next load.
        If (tmparr.Count <> 6) Then
            tmparr = New String("K1001|K1002|K1041|K1014|K1081|K1114").Split("|")
        End If

        TextBox1.Text = tmparr(0)
        TextBox2.Text = tmparr(1)
        TextBox3.Text = tmparr(2)
        TextBox4.Text = tmparr(3)
        TextBox5.Text = tmparr(4)
        TextBox6.Text = tmparr(5)

        ' Needed even though the CheckedChanged handlers do the same thing. A box assigned the
        ' value it already has raises no event, so its text box would otherwise keep its initial
        ' visibility.
        TextBox1.Visible = CheckBox1.Checked
        TextBox2.Visible = CheckBox2.Checked
        TextBox3.Visible = CheckBox3.Checked
        TextBox4.Visible = CheckBox4.Checked
        TextBox5.Visible = CheckBox5.Checked
        TextBox6.Visible = CheckBox6.Checked

        ' ========================================================================================
        ' language
        ' ========================================================================================
        labTitle.Text = myLang.GetV("PCDGEAR0100")
        labFile1.Text = myLang.GetV("PCDGEAR0101")
        labFile2.Text = myLang.GetV("PCDGEAR0102")
        labFile3.Text = myLang.GetV("PCDGEAR0103")
        labDivider.Text = myLang.GetV("PCDGEAR0104")
        butSave.Text = myLang.GetV("PCDGEAR0105")
    End Sub

    Private Sub butSave_Click(sender As Object, e As EventArgs) Handles butSave.Click
        Dim serialstr As String

        ' ========================================================================================
        ' salva campi traccia da intestazione
        ' 20241018
        ' ========================================================================================
        If (CheckBox1.Checked = True) Then
            serialstr = "1"
        Else
            serialstr = "0"
        End If

        If (CheckBox2.Checked = True) Then
            serialstr = serialstr + "|1"
        Else
            serialstr = serialstr + "|0"
        End If

        If (CheckBox3.Checked = True) Then
            serialstr = serialstr + "|1"
        Else
            serialstr = serialstr + "|0"
        End If

        If (CheckBox4.Checked = True) Then
            serialstr = serialstr + "|1"
        Else
            serialstr = serialstr + "|0"
        End If

        If (CheckBox5.Checked = True) Then
            serialstr = serialstr + "|1"
        Else
            serialstr = serialstr + "|0"
        End If

        If (CheckBox6.Checked = True) Then
            serialstr = serialstr + "|1"
        Else
            serialstr = serialstr + "|0"
        End If

        AppSettings.SaveSetting("PCDGearTFImport", serialstr)
        ' fine

        ' ========================================================================================
        ' scrive campi traccia K
        ' 20241102
        ' ========================================================================================
        serialstr = TextBox1.Text & "|" & TextBox2.Text & "|" & TextBox3.Text & "|" & TextBox4.Text & "|" &
            TextBox5.Text & "|" & TextBox6.Text
        ' Hidden text boxes are still saved, so unchecking a box keeps its code for when it is
        ' checked again.
        AppSettings.SaveSetting("PCDGearTF", serialstr)
        ' fine

        AppSettings.SaveSetting("PCDGearProfileHelix", txtFile1.Text)
        AppSettings.SaveSetting("PCDGearAdjacentPitchRunout", txtFile2.Text)
        AppSettings.SaveSetting("PCDGearIndividualPitchRunout", txtFile3.Text)
        ' Only the divider is passed a type, Double; the paths and both pipe lists are saved
        ' without one.
        AppSettings.SaveSetting("PCDGearDivider", txtDivider.Text, GetType(Double))

        ' Runs after every key above has been set.
        AppSettings.SaveSettings()
    End Sub

    Private Sub butFile1_Click(sender As Object, e As EventArgs) Handles butFile1.Click
        ' All three file buttons share one dialog, so the filter is set again each time.
        ' Cancelling the dialog leaves the current path unchanged.
        OpenFileDialog1.Filter = "XML Files|*.xml"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtFile1.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub butFile2_Click(sender As Object, e As EventArgs) Handles butFile2.Click
        OpenFileDialog1.Filter = "XML Files|*.xml"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtFile2.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub butFile3_Click(sender As Object, e As EventArgs) Handles butFile3.Click
        OpenFileDialog1.Filter = "XML Files|*.xml"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtFile3.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' Shows the matching text box only while this box is checked; the other five handlers do
        ' the same for their own pair.
        TextBox1.Visible = CheckBox1.Checked
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        TextBox2.Visible = CheckBox2.Checked
    End Sub

    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
        TextBox3.Visible = CheckBox3.Checked
    End Sub

    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckedChanged
        TextBox4.Visible = CheckBox4.Checked
    End Sub

    Private Sub CheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox5.CheckedChanged
        TextBox5.Visible = CheckBox5.Checked
    End Sub

    Private Sub CheckBox6_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox6.CheckedChanged
        TextBox6.Visible = CheckBox6.Checked
    End Sub
End Class
