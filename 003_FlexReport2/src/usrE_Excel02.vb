' Edits one set of Excel export rules held in a clsExcel02Rules object, and keeps it in step with
' the form's controls and with rule files named NAME.Excel02.xml beside the executable. On load
' the fixed control lists are filled, the rules object is created and initialised, and the rules
' named in comboRules are read and shown. ClassToLayout copies the object into the controls and
' LayoutToClass copies the controls back. So every save must run LayoutToClass first, and every
' successful load must be followed by ClassToLayout. The row and column count combos only show or
' hide the header and content combos and never change their values.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports DimsManager

Public Class usrE_Excel02
    Public DataSet1 As New DataSet

    ''' <summary>
    ''' Shared by every handler: loads fill it, ClassToLayout and LayoutToClass copy between it and
    ''' the controls, and saves serialise it.
    ''' </summary>
    Public Excel02Rules As clsExcel02Rules
    ''' <summary>
    ''' Order matters here. The fixed item lists are filled before any values are applied, and the
    ''' rules object must exist before ClassToLayout reads it. The rule names and trace-field lists
    ''' are built before the named rules are loaded and applied a second time.
    ''' </summary>
    Private Sub usrExcel02_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        ' Carica le combo
        ColsItems(ComboBox1)
        ColsItems(ComboBox2)
        ColsItems(ComboBox3)
        ColsItems(ComboBox4)
        ColsItems(ComboBox5)
        ColsItems(ComboBox6)
        ColsItems(ComboBox7)
        ColsItems(ComboBox8)
        ColsItems(ComboBox9)
        ColsItems(ComboBox10)

        ' Row count choices stop at 5 because the header grid has five rows of four combos, cb1 to
        ' cb20.
        comboNumRows.Items.Add("1")
        comboNumRows.Items.Add("2")
        comboNumRows.Items.Add("3")
        comboNumRows.Items.Add("4")
        comboNumRows.Items.Add("5")

        ' Column count choices stop at 10, matching ComboBox1 to ComboBox10 and the ten ContentV
        ' slots.
        comboNumCols.Items.Add("1")
        comboNumCols.Items.Add("2")
        comboNumCols.Items.Add("3")
        comboNumCols.Items.Add("4")
        comboNumCols.Items.Add("5")
        comboNumCols.Items.Add("6")
        comboNumCols.Items.Add("7")
        comboNumCols.Items.Add("8")
        comboNumCols.Items.Add("9")
        comboNumCols.Items.Add("10")

        comboDecimals.Items.Add("1")
        comboDecimals.Items.Add("2")
        comboDecimals.Items.Add("3")
        comboDecimals.Items.Add("4")
        comboDecimals.Items.Add("5")
        comboDecimals.Items.Add("6")

        ' Item order in these combos matters: ClassToLayout and LayoutToClass exchange their
        ' SelectedIndex with integer rule fields, so index 0 is always the first item added.
        labValuesType.Text = myLang.GetV("ESE0217")
        comboValuesType.Items.Add(myLang.GetV("ESE0218"))
        comboValuesType.Items.Add(myLang.GetV("ESE0219"))
        comboValuesType.Items.Add(myLang.GetV("ESE0227"))

        labColor.Text = myLang.GetV("ESE0220")
        comboColor.Items.Add(myLang.GetV("ESE0221"))
        comboColor.Items.Add(myLang.GetV("ESE0222"))

        ' Lingue
        labTitle.Text = myLang.GetV("ISE0200")

        butOpen.Text = myLang.GetV("ISE0206")
        butSave.Text = myLang.GetV("ISE0207")
        buDelete.Text = myLang.GetV("ISE0208")

        labHeader.Text = myLang.GetV("ESE0204")
        labHeaderRows.Text = myLang.GetV("ESE0205")
        labTFNameSummary.Text = myLang.GetV("ESE0206")
        labContent.Text = myLang.GetV("ESE0207")
        labNumCols.Text = myLang.GetV("ESE0208")
        labDecimals.Text = myLang.GetV("ESE0209")
        labRules.Text = myLang.GetV("ESE0210")
        labStyleSummary.Text = myLang.GetV("ESE0211")
        cbSummaryStyle.Items.Add(myLang.GetV("ESE0212"))
        cbSummaryStyle.Items.Add(myLang.GetV("ESE0213"))

        TabControl1.TabPages.Item(0).Text = myLang.GetV("ESE0214")
        TabControl1.TabPages.Item(1).Text = myLang.GetV("ESE0215")
        TabControl1.TabPages.Item(2).Text = myLang.GetV("ESE0216")

        CheckBoxSingle.Text = myLang.GetV("ESE0215")
        CheckBoxCumulative.Text = myLang.GetV("ESE0216")

        chkRound.Text = myLang.GetV("ESE0223")
        chkOverwrite.Text = myLang.GetV("ESE0224")
        chkNameOnSameLine.Text = myLang.GetV("ESE0225")
        chkIgnoreComments.Text = myLang.GetV("ESE0226")

        ' Inizializza Excel02Rules
        Excel02Rules = New clsExcel02Rules
        Excel02Rules.Init()

        ' Transfer dal class al layout
        ClassToLayout()

        ' Fill combo con i TF
        FillComboRules()
        ' Each header combo offers the fixed-string entry plus the trace field names of the first
        ' inspection.
        FillComboTF(cb1)
        FillComboTF(cb2)
        FillComboTF(cb3)
        FillComboTF(cb4)
        FillComboTF(cb5)
        FillComboTF(cb6)
        FillComboTF(cb7)
        FillComboTF(cb8)
        FillComboTF(cb9)
        FillComboTF(cb10)
        FillComboTF(cb11)
        FillComboTF(cb12)
        FillComboTF(cb13)
        FillComboTF(cb14)
        FillComboTF(cb15)
        FillComboTF(cb16)
        FillComboTF(cb17)
        FillComboTF(cb18)
        FillComboTF(cb19)
        FillComboTF(cb20)

        FillComboTF(cbTFNameSummary)
        ' Index 0 is the fixed-string entry that FillComboTF always adds first, so the summary
        ' name can only be chosen among the trace fields.
        cbTFNameSummary.Items.RemoveAt(0)

        ' Rules are loaded by whatever name comboRules now shows, which FillComboRules sets to
        ' Standard when that file exists. On success the controls are refreshed again, this time
        ' with the trace-field lists already in place.
        If LoadExcel02Rules(comboRules.Text) Then ClassToLayout()

        ' A missing or unreadable image path is ignored and leaves the picture box empty.
        Try
            PictureBox1.Image = Image.FromFile(Excel02Rules.Img1Path)
        Catch ex As Exception

        End Try
        Try
            PictureBox2.Image = Image.FromFile(Excel02Rules.Img2Path)
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Rebuilds the list from scratch, so calling it again does not duplicate entries. With no
    ''' inspections the list holds only the fixed-string entry. The result is always True and no
    ''' caller here uses it.
    ''' </summary>
    Private Function FillComboTF(cb As ComboBox) As Boolean
        cb.Items.Clear()
        cb.Items.Add("""Fixed string""")

        If myDims.Inspections.Count >= 1 Then
            For Each TF As clsTraceField In myDims.Inspections(0).TraceFields
                cb.Items.Add(TF.Name)
            Next
        End If
        Return True
    End Function
    ''' <summary>
    ''' Lists rule names from the files in the executable's folder, top level only, that end in
    ''' .Excel02.xml, and returns whether a Standard file was among them.
    ''' </summary>
    Private Function FillComboRules() As Boolean
        comboRules.Items.Clear()
        Dim HasStandard As Boolean = False
        Dim BaseName = Path.GetDirectoryName(Application.ExecutablePath)
        Dim m_files = My.Computer.FileSystem.GetFiles(BaseName, FileIO.SearchOption.SearchTopLevelOnly, "*.Excel02.xml")
        For Each foundFile As String In m_files
            ' The path is upper-cased before the suffix and folder prefix are removed, because
            ' Replace compares case-sensitively here. So names are listed in capitals: a file
            ' MyRules.Excel02.xml in that folder shows as MYRULES.
            Dim Name = Replace(Replace(foundFile.ToUpper, ".EXCEL02.XML", ""), BaseName.ToUpper & Path.DirectorySeparatorChar, "")
            comboRules.Items.Add(Name)
            If UCase(Name) = "STANDARD" Then HasStandard = True
        Next
        ' Only the Standard name is preselected. Without it comboRules keeps its previous text,
        ' which the caller then tries to load.
        If HasStandard Then comboRules.Text = "Standard"
        Return HasStandard
    End Function
    ''' <summary>
    ''' Pushes every rule field into its control. It must follow each successful load, since loading
    ''' changes only the Excel02Rules object.
    ''' </summary>
    Private Sub ClassToLayout()
        CheckBoxCumulative.Checked = Excel02Rules.CreateCumulative
        CheckBoxSingle.Checked = Excel02Rules.CreateSingle

        ' SelectedIndex accepts only -1 or a valid item index, so these stored numbers must stay
        ' within the lists built at load: 0 or 1 for style and color, 0 to 2 for values type.
        cbSummaryStyle.SelectedIndex = Excel02Rules.CumulativeStyle
        comboValuesType.SelectedIndex = Excel02Rules.CumulativeValuesType
        comboColor.SelectedIndex = Excel02Rules.CumulativeColor

        txtHdr1.Text = Excel02Rules.Header1
        txtHdr2.Text = Excel02Rules.Header2

        comboNumRows.Text = CStr(Excel02Rules.HeaderRows)

        ' Header combos map row by row, four per row: cb(n) shows GetHeaderV((n-1)\4, (n-1) Mod
        ' 4), so cb7 is row 1, column 2.
        cb1.Text = Excel02Rules.GetHeaderV(0, 0)
        cb2.Text = Excel02Rules.GetHeaderV(0, 1)
        cb3.Text = Excel02Rules.GetHeaderV(0, 2)
        cb4.Text = Excel02Rules.GetHeaderV(0, 3)
        cb5.Text = Excel02Rules.GetHeaderV(1, 0)
        cb6.Text = Excel02Rules.GetHeaderV(1, 1)
        cb7.Text = Excel02Rules.GetHeaderV(1, 2)
        cb8.Text = Excel02Rules.GetHeaderV(1, 3)
        cb9.Text = Excel02Rules.GetHeaderV(2, 0)
        cb10.Text = Excel02Rules.GetHeaderV(2, 1)
        cb11.Text = Excel02Rules.GetHeaderV(2, 2)
        cb12.Text = Excel02Rules.GetHeaderV(2, 3)
        cb13.Text = Excel02Rules.GetHeaderV(3, 0)
        cb14.Text = Excel02Rules.GetHeaderV(3, 1)
        cb15.Text = Excel02Rules.GetHeaderV(3, 2)
        cb16.Text = Excel02Rules.GetHeaderV(3, 3)
        cb17.Text = Excel02Rules.GetHeaderV(4, 0)
        cb18.Text = Excel02Rules.GetHeaderV(4, 1)
        cb19.Text = Excel02Rules.GetHeaderV(4, 2)
        cb20.Text = Excel02Rules.GetHeaderV(4, 3)

        cbTFNameSummary.Text = Excel02Rules.TFNameSummary

        comboNumCols.Text = CStr(Excel02Rules.ContentCols)
        ComboBox1.Text = Excel02Rules.ContentV(0)
        ComboBox2.Text = Excel02Rules.ContentV(1)
        ComboBox3.Text = Excel02Rules.ContentV(2)
        ComboBox4.Text = Excel02Rules.ContentV(3)
        ComboBox5.Text = Excel02Rules.ContentV(4)
        ComboBox6.Text = Excel02Rules.ContentV(5)
        ComboBox7.Text = Excel02Rules.ContentV(6)
        ComboBox8.Text = Excel02Rules.ContentV(7)
        ' Slots 9 and 10 are read only when ContentV has more than eight entries, so rules holding
        ' just eight leave ComboBox9 and ComboBox10 with their current text.
        If Excel02Rules.ContentV.Count > 8 Then
            ComboBox9.Text = Excel02Rules.ContentV(8)
            ComboBox10.Text = Excel02Rules.ContentV(9)
        End If

        comboDecimals.Text = CStr(Excel02Rules.Decimals)
        chkRound.Checked = Excel02Rules.RoundNumbers

        chkIgnoreComments.Checked = Excel02Rules.IgnoreComments_Single
        chkNameOnSameLine.Checked = Excel02Rules.NameOnSameLine_Single
        chkOverwrite.Checked = Excel02Rules.Overwrite_Single

        ' Images are cleared first so that a rule without a readable image does not keep the
        ' previous rule's picture.
        PictureBox1.Image = Nothing
        PictureBox2.Image = Nothing

        Try
            PictureBox1.Image = Image.FromFile(Excel02Rules.Img1Path)
        Catch ex As Exception

        End Try
        Try
            PictureBox2.Image = Image.FromFile(Excel02Rules.Img2Path)
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Copies the controls back into Excel02Rules and stamps it as version 3. SaveExcel02Rules
    ''' writes the object as it stands, so this must run just before saving.
    ''' </summary>
    Private Sub LayoutToClass()
        Excel02Rules.Version = 3
        Excel02Rules.CreateCumulative = CheckBoxCumulative.Checked
        Excel02Rules.CreateSingle = CheckBoxSingle.Checked

        Excel02Rules.CumulativeStyle = cbSummaryStyle.SelectedIndex

        Excel02Rules.Header1 = txtHdr1.Text
        Excel02Rules.Header2 = txtHdr2.Text

        ' CInt throws if the combo text is empty or not a number, so the row, column and decimal
        ' combos need a value before a save.
        Excel02Rules.HeaderRows = CInt(comboNumRows.Text)

        ' Uses the same row-major mapping as ClassToLayout. Hidden header combos are still
        ' written, so rows beyond HeaderRows keep their old values.
        Excel02Rules.SetHeaderV(0, 0, cb1.Text)
        Excel02Rules.SetHeaderV(0, 1, cb2.Text)
        Excel02Rules.SetHeaderV(0, 2, cb3.Text)
        Excel02Rules.SetHeaderV(0, 3, cb4.Text)
        Excel02Rules.SetHeaderV(1, 0, cb5.Text)
        Excel02Rules.SetHeaderV(1, 1, cb6.Text)
        Excel02Rules.SetHeaderV(1, 2, cb7.Text)
        Excel02Rules.SetHeaderV(1, 3, cb8.Text)
        Excel02Rules.SetHeaderV(2, 0, cb9.Text)
        Excel02Rules.SetHeaderV(2, 1, cb10.Text)
        Excel02Rules.SetHeaderV(2, 2, cb11.Text)
        Excel02Rules.SetHeaderV(2, 3, cb12.Text)
        Excel02Rules.SetHeaderV(3, 0, cb13.Text)
        Excel02Rules.SetHeaderV(3, 1, cb14.Text)
        Excel02Rules.SetHeaderV(3, 2, cb15.Text)
        Excel02Rules.SetHeaderV(3, 3, cb16.Text)
        Excel02Rules.SetHeaderV(4, 0, cb17.Text)
        Excel02Rules.SetHeaderV(4, 1, cb18.Text)
        Excel02Rules.SetHeaderV(4, 2, cb19.Text)
        Excel02Rules.SetHeaderV(4, 3, cb20.Text)

        Excel02Rules.TFNameSummary = cbTFNameSummary.Text

        Excel02Rules.ContentCols = CInt(comboNumCols.Text)

        Excel02Rules.ContentV(0) = ComboBox1.Text
        Excel02Rules.ContentV(1) = ComboBox2.Text
        Excel02Rules.ContentV(2) = ComboBox3.Text
        Excel02Rules.ContentV(3) = ComboBox4.Text
        Excel02Rules.ContentV(4) = ComboBox5.Text
        Excel02Rules.ContentV(5) = ComboBox6.Text
        Excel02Rules.ContentV(6) = ComboBox7.Text
        Excel02Rules.ContentV(7) = ComboBox8.Text
        ' A list of exactly eight entries is grown to ten, so after a successful save ContentV
        ' holds at least ten slots and the indexed writes work next time.
        If Excel02Rules.ContentV.Count = 8 Then
            Excel02Rules.ContentV.Add(ComboBox9.Text)
            Excel02Rules.ContentV.Add(ComboBox10.Text)
        Else
            Excel02Rules.ContentV(8) = ComboBox9.Text
            Excel02Rules.ContentV(9) = ComboBox10.Text
        End If

        Excel02Rules.Decimals = CInt(comboDecimals.Text)
        Excel02Rules.RoundNumbers = chkRound.Checked

        ' An empty selection stores -1, which ClassToLayout accepts back as no selection.
        Excel02Rules.CumulativeValuesType = comboValuesType.SelectedIndex
        Excel02Rules.CumulativeColor = comboColor.SelectedIndex

        Excel02Rules.IgnoreComments_Single = chkIgnoreComments.Checked
        Excel02Rules.NameOnSameLine_Single = chkNameOnSameLine.Checked
        Excel02Rules.Overwrite_Single = chkOverwrite.Checked

    End Sub
    ''' <summary>
    ''' Adds the column codes without clearing first, so it must run only once per combo; the load
    ''' handler is its only caller.
    ''' </summary>
    Private Sub ColsItems(ByVal comboB As ComboBox)

        comboB.Items.Add("NO")
        comboB.Items.Add("NAME")
        comboB.Items.Add("AXIS")
        comboB.Items.Add("NOM")
        comboB.Items.Add("UT")
        comboB.Items.Add("LT")
        comboB.Items.Add("MEA")
        comboB.Items.Add("DEV")
        comboB.Items.Add("OOT")
        comboB.Items.Add("ID")
        comboB.Items.Add("REF")
        comboB.Items.Add("OK")

    End Sub
    ''' <summary>
    ''' Shows the first N rows of four header combos, where N is the selected position plus 1. For 3
    ''' that is cb1 to cb12, with cb13 to cb20 hidden. With no selection N is 0, no case matches and
    ''' visibility stays as it was.
    ''' </summary>
    Private Sub comboNumRows_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles comboNumRows.SelectedIndexChanged

        Select Case comboNumRows.SelectedIndex + 1
            Case 1
                cb1.Visible = True
                cb2.Visible = True
                cb3.Visible = True
                cb4.Visible = True

                cb5.Visible = False
                cb6.Visible = cb5.Visible
                cb7.Visible = cb5.Visible
                cb8.Visible = cb5.Visible

                cb9.Visible = False
                cb10.Visible = cb9.Visible
                cb11.Visible = cb9.Visible
                cb12.Visible = cb9.Visible

                cb13.Visible = False
                cb14.Visible = cb13.Visible
                cb15.Visible = cb13.Visible
                cb16.Visible = cb13.Visible

                cb17.Visible = False
                cb18.Visible = cb17.Visible
                cb19.Visible = cb17.Visible
                cb20.Visible = cb17.Visible

            Case 2
                cb1.Visible = True
                cb2.Visible = True
                cb3.Visible = True
                cb4.Visible = True

                cb5.Visible = True
                cb6.Visible = True
                cb7.Visible = True
                cb8.Visible = True

                cb9.Visible = False
                cb10.Visible = cb9.Visible
                cb11.Visible = cb9.Visible
                cb12.Visible = cb9.Visible

                cb13.Visible = False
                cb14.Visible = cb13.Visible
                cb15.Visible = cb13.Visible
                cb16.Visible = cb13.Visible

                cb17.Visible = False
                cb18.Visible = cb17.Visible
                cb19.Visible = cb17.Visible
                cb20.Visible = cb17.Visible

            Case 3
                cb1.Visible = True
                cb2.Visible = True
                cb3.Visible = True
                cb4.Visible = True

                cb5.Visible = True
                cb6.Visible = True
                cb7.Visible = True
                cb8.Visible = True

                cb9.Visible = True
                cb10.Visible = True
                cb11.Visible = True
                cb12.Visible = True

                cb13.Visible = False
                cb14.Visible = cb13.Visible
                cb15.Visible = cb13.Visible
                cb16.Visible = cb13.Visible

                cb17.Visible = False
                cb18.Visible = cb17.Visible
                cb19.Visible = cb17.Visible
                cb20.Visible = cb17.Visible

            Case 4
                cb1.Visible = True
                cb2.Visible = True
                cb3.Visible = True
                cb4.Visible = True

                cb5.Visible = True
                cb6.Visible = True
                cb7.Visible = True
                cb8.Visible = True

                cb9.Visible = True
                cb10.Visible = True
                cb11.Visible = True
                cb12.Visible = True

                cb13.Visible = True
                cb14.Visible = True
                cb15.Visible = True
                cb16.Visible = True

                cb17.Visible = False
                cb18.Visible = cb17.Visible
                cb19.Visible = cb17.Visible
                cb20.Visible = cb17.Visible

            Case 5
                cb1.Visible = True
                cb2.Visible = True
                cb3.Visible = True
                cb4.Visible = True

                cb5.Visible = True
                cb6.Visible = True
                cb7.Visible = True
                cb8.Visible = True

                cb9.Visible = True
                cb10.Visible = True
                cb11.Visible = True
                cb12.Visible = True

                cb13.Visible = True
                cb14.Visible = True
                cb15.Visible = True
                cb16.Visible = True

                cb17.Visible = True
                cb18.Visible = True
                cb19.Visible = True
                cb20.Visible = True

        End Select

    End Sub
    ''' <summary>
    ''' Uses the same scheme for content columns: N = SelectedIndex + 1 shows ComboBox1 to ComboBox
    ''' N and hides the rest, so 4 shows ComboBox1 to ComboBox4. Hidden combos keep their text, and
    ''' LayoutToClass still saves it.
    ''' </summary>
    Private Sub comboNumCols_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles comboNumCols.SelectedIndexChanged
        Select Case comboNumCols.SelectedIndex + 1
            Case 1
                ComboBox1.Visible = True
                ComboBox2.Visible = False
                ComboBox3.Visible = False
                ComboBox4.Visible = False
                ComboBox5.Visible = False
                ComboBox6.Visible = False
                ComboBox7.Visible = False
                ComboBox8.Visible = False
                ComboBox9.Visible = False
                ComboBox10.Visible = False
            Case 2
                ComboBox1.Visible = True
                ComboBox2.Visible = True
                ComboBox3.Visible = False
                ComboBox4.Visible = False
                ComboBox5.Visible = False
                ComboBox6.Visible = False
                ComboBox7.Visible = False
                ComboBox8.Visible = False
                ComboBox9.Visible = False
                ComboBox10.Visible = False
            Case 3
                ComboBox1.Visible = True
                ComboBox2.Visible = True
                ComboBox3.Visible = True
                ComboBox4.Visible = False
                ComboBox5.Visible = False
                ComboBox6.Visible = False
                ComboBox7.Visible = False
                ComboBox8.Visible = False
                ComboBox9.Visible = False
                ComboBox10.Visible = False
            Case 4
                ComboBox1.Visible = True
                ComboBox2.Visible = True
                ComboBox3.Visible = True
                ComboBox4.Visible = True
                ComboBox5.Visible = False
                ComboBox6.Visible = False
                ComboBox7.Visible = False
                ComboBox8.Visible = False
                ComboBox9.Visible = False
                ComboBox10.Visible = False
            Case 5
                ComboBox1.Visible = True
                ComboBox2.Visible = True
                ComboBox3.Visible = True
                ComboBox4.Visible = True
                ComboBox5.Visible = True
                ComboBox6.Visible = False
                ComboBox7.Visible = False
                ComboBox8.Visible = False
                ComboBox9.Visible = False
                ComboBox10.Visible = False
            Case 6
                ComboBox1.Visible = True
                ComboBox2.Visible = True
                ComboBox3.Visible = True
                ComboBox4.Visible = True
                ComboBox5.Visible = True
                ComboBox6.Visible = True
                ComboBox7.Visible = False
                ComboBox8.Visible = False
                ComboBox9.Visible = False
                ComboBox10.Visible = False
            Case 7
                ComboBox1.Visible = True
                ComboBox2.Visible = True
                ComboBox3.Visible = True
                ComboBox4.Visible = True
                ComboBox5.Visible = True
                ComboBox6.Visible = True
                ComboBox7.Visible = True
                ComboBox8.Visible = False
                ComboBox9.Visible = False
                ComboBox10.Visible = False
            Case 8
                ComboBox1.Visible = True
                ComboBox2.Visible = True
                ComboBox3.Visible = True
                ComboBox4.Visible = True
                ComboBox5.Visible = True
                ComboBox6.Visible = True
                ComboBox7.Visible = True
                ComboBox8.Visible = True
                ComboBox9.Visible = False
                ComboBox10.Visible = False
            Case 9
                ComboBox1.Visible = True
                ComboBox2.Visible = True
                ComboBox3.Visible = True
                ComboBox4.Visible = True
                ComboBox5.Visible = True
                ComboBox6.Visible = True
                ComboBox7.Visible = True
                ComboBox8.Visible = True
                ComboBox9.Visible = True
                ComboBox10.Visible = False
            Case 10
                ComboBox1.Visible = True
                ComboBox2.Visible = True
                ComboBox3.Visible = True
                ComboBox4.Visible = True
                ComboBox5.Visible = True
                ComboBox6.Visible = True
                ComboBox7.Visible = True
                ComboBox8.Visible = True
                ComboBox9.Visible = True
                ComboBox10.Visible = True
        End Select
    End Sub
    ''' <summary>
    ''' Controls are copied into the object first, since saving serialises only the object.
    ''' </summary>
    Private Sub butSave_Click(sender As System.Object, e As System.EventArgs) Handles butSave.Click
        LayoutToClass()
        SaveExcel02Rules(comboRules.Text)
    End Sub
    ''' <summary>
    ''' Reloads the named file and, when that succeeds, replaces all on-screen values, so unsaved
    ''' edits are lost.
    ''' </summary>
    Private Sub butOpen_Click(sender As Object, e As EventArgs) Handles butOpen.Click
        If LoadExcel02Rules(comboRules.Text) Then ClassToLayout()
    End Sub
    ''' <summary>
    ''' Writes the whole rules object as XML to NAME.Excel02.xml in the application folder,
    ''' replacing any file of that name. An empty name is refused with a message and returns False.
    ''' Otherwise the result is True once the writer is closed, which flushes the file.
    ''' </summary>
    Public Function SaveExcel02Rules(ByVal RulesName As String) As Boolean
        If RulesName = "" Then
            MsgBox("No name for rules!", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' This path is built the same way buDelete_Click builds the path it checks and deletes.
        Dim file_name As String = My.Application.Info.DirectoryPath & "\" & RulesName & ".Excel02.xml"

        Dim mySerializer As New XmlSerializer(GetType(clsExcel02Rules))
        ' To write to a file, create an XmlWriter object.
        Dim myWriter As XmlWriter = XmlWriter.Create(file_name)
        mySerializer.Serialize(myWriter, Excel02Rules)
        myWriter.Close()
        Return True
    End Function
    ''' <summary>
    ''' Reading the file is left to myDims, which receives the current Excel02Rules. The Boolean
    ''' result tells callers whether to refresh the controls with ClassToLayout.
    ''' </summary>
    Public Function LoadExcel02Rules(ByVal RulesName As String) As Boolean
        Return myDims.LoadExcel02Rules(RulesName, Excel02Rules)
    End Function
    Private Sub buDelete_Click(sender As Object, e As EventArgs) Handles buDelete.Click
        Dim File_name As String

        ' The Standard rules cannot be deleted, whatever the case of the name typed.
        If UCase(comboRules.Text) = "STANDARD" Then
            MsgBox(myLang.GetV("MSG11"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        File_name = My.Application.Info.DirectoryPath & "\" & comboRules.Text & ".Excel02.xml"

        If My.Computer.FileSystem.FileExists(File_name) = False Then
            ' The same message key is reused here, with % replaced by the rule name.
            MsgBox(Replace(myLang.GetV("MSG11"), "%", comboRules.Text), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        My.Computer.FileSystem.DeleteFile(File_name)

        ' After the delete the name list is rebuilt. The load below uses whatever comboRules then
        ' shows, which is Standard if that file exists.
        FillComboRules()

        If LoadExcel02Rules(comboRules.Text) Then ClassToLayout()

    End Sub
    ''' <summary>
    ''' Picking an image updates only Img1Path in memory and the preview; the path reaches the file
    ''' on the next save. Cancel leaves the old image and path.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox1.Click
        OpenFileDialog1.Filter = "Images|*.png;*.jpg;*.bmp"

        Dim myRetCode As DialogResult = OpenFileDialog1.ShowDialog()
        If myRetCode = Windows.Forms.DialogResult.Cancel Then Exit Sub

        Excel02Rules.Img1Path = OpenFileDialog1.FileName
        PictureBox1.Image = Image.FromFile(Excel02Rules.Img1Path)

    End Sub

    ''' <summary>
    ''' Works like PictureBox1_Click, but for Img2Path and the second preview.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox2.Click
        OpenFileDialog1.Filter = "Images|*.png;*.jpg;*.bmp"

        Dim myRetCode As DialogResult = OpenFileDialog1.ShowDialog()
        If myRetCode = Windows.Forms.DialogResult.Cancel Then Exit Sub

        Excel02Rules.Img2Path = OpenFileDialog1.FileName
        PictureBox2.Image = Image.FromFile(Excel02Rules.Img2Path)

    End Sub

    ''' <summary>
    ''' Choosing another rule name loads it at once. If loading fails, the controls keep their
    ''' current values.
    ''' </summary>
    Private Sub comboRules_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboRules.SelectedIndexChanged
        If LoadExcel02Rules(comboRules.Text) Then ClassToLayout()
    End Sub
End Class
