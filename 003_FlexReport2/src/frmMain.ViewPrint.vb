' Fills the main window's title, its import/export module lists and its column menu. It then binds
' two grids to DataSetView and renders a paged inspection report in a PrintPreviewControl. Load
' sets the localized captions through StrLang and then calls RefreshView, which rebinds and
' formats the grids, optionally rebuilds the tree and ends by calling DoPrintPreview.
' DoPrintPreview attaches pd_PrintPage to a new PrintDocument, and the preview calls that handler
' once per page. Paging state lives in form fields shared across those calls: RepCounter is the
' 1-based next row and is set back to 1 after the last page, and PageCounter, OldComment and
' OldFeatName are reset on the first page.
Imports System.Security.Principal
Imports DimsManager

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim StrTitle As String = ""

        ' The title gets an Administrator suffix only when the current Windows identity is in the
        ' built-in Administrators role.
        Dim identity = WindowsIdentity.GetCurrent()
        Dim principal = New WindowsPrincipal(identity)

        If principal.IsInRole(WindowsBuiltInRole.Administrator) Then
            StrTitle = " (Administrator)"
        End If

        Me.Text = "FlexReport 2.44" & StrTitle

        'setup ExportType comboBox items
        lstModulesExport.Items.Add("Q-DAS Export")
        ' The stored LastModuleExport value is used as a position in this list, so the order of
        ' these Add calls decides which module a saved index restores; inserting or reordering
        ' entries changes what users get back.
        lstModulesExport.Items.Add("Excel - Type 1")
        lstModulesExport.Items.Add("Excel - Type 2")
        lstModulesExport.Items.Add("Text - Type 1")
        lstModulesExport.Items.Add("Quindos Export")
        lstModulesExport.Items.Add("SQL Export")
        lstModulesExport.Items.Add("FLR - FlexReport")
        lstModulesExport.Items.Add("Web API (JSon)")
        lstModulesExport.SelectedIndex = AppSettings.GetSetting("LastModuleExport")

        'setup ImportType comboBox items
        lstModulesImport.Items.Add("PC-DMIS")
        ' As with the export list, LastModuleImport is a position, so entries must keep their
        ' order.
        lstModulesImport.Items.Add("PCDGear XML")
        lstModulesImport.Items.Add("Calypso reports")
        lstModulesImport.Items.Add("Manual data collection")
        lstModulesImport.Items.Add("Metrolog reports")
        lstModulesImport.Items.Add("Quindos")
        lstModulesImport.Items.Add("XML - Type 1")
        lstModulesImport.Items.Add("OGP - PRT report")
        lstModulesImport.Items.Add("FLR - FlexReport")
        lstModulesImport.Items.Add("CNC Report Siemens")
        lstModulesImport.Items.Add("PC-DMIS batch")
        lstModulesImport.Items.Add("Klingelnberg CSV")
        lstModulesImport.Items.Add("File MEA")
        lstModulesImport.Items.Add("CSV (Taylor Hobson)")
        lstModulesImport.SelectedIndex = AppSettings.GetSetting("LastModuleImport")

        ' The menu checks start from the same Show* flags that RefreshView uses to show or hide
        ' the matching DataGridView2 columns.
        ctxShowNumber.Checked = ShowNumber
        ctxShowID.Checked = ShowID
        ctxShowName.Checked = ShowName
        ctxShowAxis.Checked = ShowAxis
        ctxShowReference.Checked = ShowReference
        ctxShowNominal.Checked = ShowNominal
        ctxShowUT.Checked = ShowUT
        ctxShowLT.Checked = ShowLT
        ctxShowMeasured.Checked = ShowMeasured
        ctxShowDeviation.Checked = ShowDeviation
        ctxShowOOT.Checked = ShowOOT
        ctxShowGraph.Checked = ShowGraph
        ctxShowTUS.Checked = ShowTUS
        ctxShowCRI.Checked = ShowCRI
        ctxShowText1.Checked = ShowText1

        ' Inspections.xml in the application folder is loaded only when LoadLastDimensions is set,
        ' and before the first refresh, so the grids and tree show it at once.
        If AppSettings.GetSetting("LoadLastDimensions") Then
            LoadInspections(My.Application.Info.DirectoryPath & "\Inspections.xml")
        End If

        StrLang()

        UpdateStatusBar(0)

        ' Sorting is turned off so the grid keeps the DataTable's row order, which the row-header
        ' numbering and the printed report both follow; RefreshView repeats this for DataGridView2
        ' after rebinding.
        For Each col As DataGridViewColumn In DataGridView1.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        For Each col As DataGridViewColumn In DataGridView2.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' If Table1 or Table2 does not exist yet, RefreshView returns at once and nothing is bound
        ' or previewed.
        RefreshView()

    End Sub

    ''' <summary>
    ''' Menu items and grid headers share the G10–G23 keys, so a context-menu label always matches
    ''' the column header it toggles.
    ''' </summary>
    Private Sub StrLang()

        ButImportRun.Text = myLang.GetV("MAIN01")
        butExportRun.Text = myLang.GetV("MAIN02")
        labImport.Text = myLang.GetV("MAIN03")
        labExport.Text = myLang.GetV("MAIN04")
        butSettings.Text = myLang.GetV("MAIN05")

        Label1.Text = myLang.GetV("MAIN06")
        Label2.Text = myLang.GetV("MAIN07")
        Label3.Text = myLang.GetV("MAIN08")

        FileToolStripMenuItem.Text = myLang.GetV("MNU01")
        SaveInspectionsToolStripMenuItem.Text = myLang.GetV("MNU0101")
        LoadInspectionsToolStripMenuItem.Text = myLang.GetV("MNU0102")
        ExitToolStripMenuItem.Text = myLang.GetV("MNU0105")
        EditToolStripMenuItem.Text = myLang.GetV("MNU02")
        PreferencesToolStripMenuItem.Text = myLang.GetV("MNU0201")
        FilterToolStripMenuItem.Text = myLang.GetV("MANMNU")
        OnToleranceUsageToolStripMenuItem.Text = myLang.GetV("FLTMNU")
        OnCriticityToolStripMenuItem.Text = myLang.GetV("ORDMNU")
        InfoToolStripMenuItem.Text = myLang.GetV("MNU03")
        InformazioniSuToolStripMenuItem.Text = myLang.GetV("MNU0301")

        'TreeView context menu
        ctxShowNumber.Text = myLang.GetV("G19")
        ctxShowID.Text = myLang.GetV("G17")
        ctxShowName.Text = myLang.GetV("G10")
        ctxShowAxis.Text = myLang.GetV("G11")
        ctxShowReference.Text = myLang.GetV("G18")
        ctxShowNominal.Text = myLang.GetV("G12")
        ctxShowUT.Text = myLang.GetV("G13")
        ctxShowLT.Text = myLang.GetV("G14")
        ctxShowMeasured.Text = myLang.GetV("G15")
        ctxShowDeviation.Text = myLang.GetV("G16")
        ctxShowOOT.Text = myLang.GetV("G20")
        ctxShowGraph.Text = myLang.GetV("G21")
        ctxShowTUS.Text = myLang.GetV("G22")
        ctxShowCRI.Text = myLang.GetV("G23")

        'Tooltips
        butSelectAllInspection.ToolTipText = myLang.GetV("IMNU01")
        toolstripInspMerge.ToolTipText = myLang.GetV("IMNU03")

    End Sub

    ''' <summary>
    ''' Both named tables must exist; otherwise it returns before changing the cursor, so no reset
    ''' is needed on those paths. Passing False keeps the tree as it is and still rebinds the grids
    ''' and redraws the preview.
    ''' </summary>
    Public Sub RefreshView(Optional RefreshTree As Boolean = True)


        If DataSetView.Tables("Table1") Is Nothing Then
            Exit Sub
        End If


        If DataSetView.Tables("Table2") Is Nothing Then
            Exit Sub
        End If

        DataGridView1.DataSource = DataSetView
        DataGridView1.DataMember = "Table1"

        Cursor = Cursors.WaitCursor

        DataGridView2.DataSource = DataSetView
        DataGridView2.DataMember = "Table2"


        For Each col As DataGridViewColumn In DataGridView2.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Columns are looked up by their Italian data names, so these strings must match Table2's
        ' column names exactly; only the header text is translated.
        DataGridView2.Columns("Nominale").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns("Tol.Sup.").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns("Tol.Inf.").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns("Misurato").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns("Deviazione").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns("OOT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns("TUS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView2.Columns("Nr.").Visible = ShowNumber
        DataGridView2.Columns("ID").Visible = ShowID
        DataGridView2.Columns("Nome").Visible = ShowName
        DataGridView2.Columns("Asse").Visible = ShowAxis
        DataGridView2.Columns("Riferimento").Visible = ShowReference
        DataGridView2.Columns("Nominale").Visible = ShowNominal
        DataGridView2.Columns("Tol.Sup.").Visible = ShowUT
        DataGridView2.Columns("Tol.Inf.").Visible = ShowLT
        DataGridView2.Columns("Misurato").Visible = ShowMeasured
        DataGridView2.Columns("Deviazione").Visible = ShowDeviation
        DataGridView2.Columns("OOT").Visible = ShowOOT
        DataGridView2.Columns("Graph").Visible = ShowGraph
        DataGridView2.Columns("TUS").Visible = ShowTUS
        DataGridView2.Columns("CRI").Visible = ShowCRI
        DataGridView2.Columns("Text1").Visible = ShowText1

        DataGridView2.Columns("Nr.").HeaderText = myLang.GetV("G19")
        DataGridView2.Columns("ID").HeaderText = myLang.GetV("G17")
        DataGridView2.Columns("Nome").HeaderText = myLang.GetV("G10")
        DataGridView2.Columns("Asse").HeaderText = myLang.GetV("G11")
        DataGridView2.Columns("Riferimento").HeaderText = myLang.GetV("G18")
        DataGridView2.Columns("Nominale").HeaderText = myLang.GetV("G12")
        DataGridView2.Columns("Tol.Sup.").HeaderText = myLang.GetV("G13")
        DataGridView2.Columns("Tol.Inf.").HeaderText = myLang.GetV("G14")
        DataGridView2.Columns("Misurato").HeaderText = myLang.GetV("G15")
        DataGridView2.Columns("Deviazione").HeaderText = myLang.GetV("G16")
        DataGridView2.Columns("OOT").HeaderText = myLang.GetV("G20")
        DataGridView2.Columns("Graph").HeaderText = myLang.GetV("G21")
        DataGridView2.Columns("TUS").HeaderText = myLang.GetV("G22")
        DataGridView2.Columns("CRI").HeaderText = myLang.GetV("G23")

        Dim count As Integer = 0

        ' Headers are numbered from 1 in display order, and any row whose OOT value is not zero is
        ' shaded pink. For example, a third row with OOT 0.02 gets header "3" and a pink
        ' background, while one with OOT 0 keeps the default color.
        For Each row As DataGridViewRow In DataGridView2.Rows
            count += 1
            row.HeaderCell.Value = count.ToString

            If row.Cells("OOT").Value <> 0 Then
                row.DefaultCellStyle.BackColor = Color.LightPink
            End If

        Next

        ' More than 9999 rows means five-digit header numbers, so the header column is widened
        ' from 60 to 80.
        If DataSetView.Tables("Table2").Rows.Count > 9999 Then
            DataGridView2.RowHeadersWidth = 80
        Else
            DataGridView2.RowHeadersWidth = 60
        End If

        ' The tree has one root, "Inspections", with one child per inspection whose InspParents is
        ' empty. Each child is labelled with its first trace field name:value, its date and its
        ' dimension count, and starts checked according to Enabled.
        If RefreshTree Then

            ' Populate Tree
            TreeView1.Nodes.Clear()
            Dim tn As TreeNode = TreeView1.Nodes.Add("Inspections")
            tn.Checked = True

            Dim intIndex As Integer = 0

            For Each Insp As clsInspection In myDims.Inspections
                If Insp.InspParents = "" Then

                    Dim tnn As TreeNode = tn.Nodes.Add(Insp.TraceFields(0).Name & ":" & Insp.TraceFields(0).Value & " " & Insp.InspDate & " (" & Insp.Dimensions.Count & ")")
                    tnn.Checked = Insp.Enabled
                    ' Tag counts only parentless inspections, not the position in
                    ' myDims.Inspections. If items 0 and 2 have no parent and item 1 has one, the
                    ' two nodes get Tags 0 and 1.
                    tnn.Tag = intIndex
                    intIndex += 1

                End If
            Next

            TreeView1.ExpandAll()

        End If


        ' The preview is rebuilt on every refresh, so it always reflects the current table
        ' contents and column data.
        DoPrintPreview()

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The timestamp is taken once per preview, so every page footer shows the same time. A new
    ''' PrintDocument is created each call, so the handler is attached exactly once per document,
    ''' and assigning it to the control makes the control render the pages through pd_PrintPage.
    ''' </summary>
    Public Sub DoPrintPreview()

        PrintTimeStamp = Format(Now, "dd-MM-yyyy HH:mm:ss")

        Dim pd As New Printing.PrintDocument


        labPrinterName.Text = pd.PrinterSettings.PrinterName

        AddHandler pd.PrintPage, AddressOf Me.pd_PrintPage
        PrintPreviewControl1.UseAntiAlias = True

        PrintPreviewControl1.Document = pd
        PrintPreviewControl1.Zoom = 1.0


    End Sub

    ''' <summary>
    ''' Draws one page of rows from DataSetView.Tables(1), chosen by position, starting at row
    ''' RepCounter and advancing yc downward as it draws. Fonts are created here and disposed at the
    ''' end of each page.
    ''' </summary>
    Private Sub pd_PrintPage(sender As Object, ev As Printing.PrintPageEventArgs)

        Dim PrintFont As Font = New Drawing.Font("Terminal", 15)
        Dim PrintFont2 As Font = New Drawing.Font("Courier New", 10)
        Dim PrintFontB As Font = New Drawing.Font("Terminal", 10, FontStyle.Bold)

        Dim xc As Integer
        Dim yc As Integer
        Dim LineSpacing As Double

        'Header
        If RepCounter = 1 Then
            yc = DrawHeader(ev, PrintFont2, PrintFont)
            yc = DrawLegend(ev, PrintFont2, yc)
            LineSpacing = PrintFont2.Height
            LineSpacing *= 1.3 'Line Spacing to 1.3
        Else
            LineSpacing = PrintFont2.Height
            LineSpacing *= 1.3 'Line Spacing to 1.3
            yc = ev.MarginBounds.Top
            yc = DrawLegend(ev, PrintFont2, yc)
        End If

        FeatName = ""
        ' On the first page the page number and the "last printed" comment and feature name are
        ' cleared, so the first comment and feature are always printed.
        If RepCounter = 1 Then
            PageCounter = 1
            OldComment = ""
            OldFeatName = ""
        End If

        Dim n As Integer

        ' n is a 1-based row number, so each row is read as Rows(n - 1).
        For n = RepCounter To DataSetView.Tables(1).Rows.Count

            xc = ev.MarginBounds.Left
            ' Once yc reaches MarginBounds.Height, the footer is drawn and RepCounter keeps n, so
            ' the next page resumes on this same, not yet drawn, row.
            If yc >= ev.MarginBounds.Height Then
                DrawFooter(ev, PrintFont2, yc)
                RepCounter = n
                PageCounter += 1
                Exit For
            End If

            If DataSetView.Tables(1).Rows(n - 1).Item("Text1") Is DBNull.Value Then
                Comment = ""
            Else
                Comment = DataSetView.Tables(1).Rows(n - 1).Item("Text1")
            End If

            ' A comment is printed only when it differs from the last one printed. OldComment
            ' changes only for non-empty comments, so a blank between two equal comments does not
            ' repeat it. "%20%" marks a line break: "Side A%20%Lot 3" prints as two centered bold
            ' lines.
            If Comment <> OldComment Then 'Print comments
                If Comment <> "" Then
                    Dim strVar As String
                    strVar = Comment.Replace("%20%", Chr(4))
                    Dim str() As String
                    str = strVar.Split(Chr(4))

                    Dim strTxt As String

                    For Each strTxt In str

                        xc = ev.MarginBounds.Left + (ev.MarginBounds.Width * 0.5) - (0.5 * ev.Graphics.MeasureString(strTxt, PrintFontB).Width)
                        ev.Graphics.DrawString(strTxt, PrintFontB, Brushes.Black, xc, yc)
                        yc += LineSpacing
                    Next

                    OldComment = Comment

                End If
            End If

            ' The feature name is printed once at the start of each run of rows that share the
            ' same non-empty name, taking its own line above them.
            FeatName = DataSetView.Tables(1).Rows(n - 1).Item("Nome")
            If FeatName <> OldFeatName And FeatName <> "" Then
                xc = ev.MarginBounds.Left
                ev.Graphics.DrawString(FeatName, PrintFontB, Brushes.Black, xc, yc + LineSpacing * 0.15)
                OldFeatName = FeatName
                yc += LineSpacing
            End If

            'Axis
            xc = ev.MarginBounds.Left + (0.125 * ev.MarginBounds.Width)
            Dim strTxt1 As String = DataSetView.Tables(1).Rows(n - 1).Item("Asse")
            If Len(strTxt1) > 10 Then strTxt1 = strTxt1.Substring(0, 10)
            ev.Graphics.DrawString(strTxt1, PrintFont2, Brushes.Black, xc, yc)

            Dim strTxt2 As String = ""
            'GD&T signs
            DrawGraphSign(strTxt1, PrintFont2, xc, yc, ev)

            'Nom
            strTxt2 = DataSetView.Tables(1).Rows(n - 1).Item("Nominale")
            xc = ev.MarginBounds.Left + (0.375 * ev.MarginBounds.Width) - ev.Graphics.MeasureString(strTxt2, PrintFont2).Width
            ev.Graphics.DrawString(strTxt2, PrintFont2, Brushes.Black, xc, yc)

            'Tsup
            If DataSetView.Tables(1).Rows(n - 1).Item("Tol.Sup.") <> "" Then
                strTxt2 = DataSetView.Tables(1).Rows(n - 1).Item("Tol.Sup.")
                xc = ev.MarginBounds.Left + (0.5 * ev.MarginBounds.Width) - ev.Graphics.MeasureString(strTxt2, PrintFont2).Width
                ev.Graphics.DrawString(strTxt2, PrintFont2, Brushes.Black, xc, yc)
            End If

            'Tinf
            If DataSetView.Tables(1).Rows(n - 1).Item("Tol.Inf.") <> "" Then
                strTxt2 = DataSetView.Tables(1).Rows(n - 1).Item("Tol.Inf.")
                xc = ev.MarginBounds.Left + (0.625 * ev.MarginBounds.Width) - ev.Graphics.MeasureString(strTxt2, PrintFont2).Width
                ev.Graphics.DrawString(strTxt2, PrintFont2, Brushes.Black, xc, yc)
            End If

            'Measured
            strTxt2 = DataSetView.Tables(1).Rows(n - 1).Item("Misurato")
            xc = ev.MarginBounds.Left + (0.75 * ev.MarginBounds.Width) - ev.Graphics.MeasureString(strTxt2, PrintFont2).Width
            ev.Graphics.DrawString(strTxt2, PrintFont2, Brushes.Black, xc, yc)

            'Deviation
            strTxt2 = DataSetView.Tables(1).Rows(n - 1).Item("Deviazione")
            xc = ev.MarginBounds.Left + (0.875 * ev.MarginBounds.Width) - ev.Graphics.MeasureString(strTxt2, PrintFont2).Width
            ev.Graphics.DrawString(strTxt2, PrintFont2, Brushes.Black, xc, yc)

            'OOT
            If CDbl(DataSetView.Tables(1).Rows(n - 1).Item("OOT")) = 0 Then
                strTxt2 = DataSetView.Tables(1).Rows(n - 1).Item("Graph")
                xc = ev.MarginBounds.Left + 20 + (1 * ev.MarginBounds.Width) - ev.Graphics.MeasureString(strTxt2, PrintFont2).Width
                ev.Graphics.DrawString(strTxt2, PrintFont2, Brushes.Green, xc, yc)
            Else
                strTxt2 = DataSetView.Tables(1).Rows(n - 1).Item("OOT")
                xc = ev.MarginBounds.Left + 20 + (1 * ev.MarginBounds.Width) - ev.Graphics.MeasureString(strTxt2, PrintFont2).Width
                ev.Graphics.DrawString(strTxt2, PrintFont2, Brushes.Red, xc, yc)
            End If

            yc += LineSpacing

        Next

        ' If the loop ran to the end, n is Count + 1 and the report is complete, so the final
        ' footer is drawn and the counters are reset for the next print. If it broke early, n is
        ' at most Count and another page is requested. An empty table leaves n at 1, which gives a
        ' single page with a footer.
        If n - 1 >= DataSetView.Tables(1).Rows.Count Then
            DrawFooter(ev, PrintFont2, yc)
            ev.HasMorePages = False
            RepCounter = 1
            PageCounter = 1
        Else
            ev.HasMorePages = True
        End If

        ' Fonts are rebuilt for each page, so they are released here rather than kept across
        ' PrintPage calls.
        PrintFont.Dispose()
        PrintFont2.Dispose()
        PrintFontB.Dispose()

    End Sub

    ''' <summary>
    ''' Draws the title centered one heading line below the top margin, inside a box three
    ''' heading-font lines tall and 20 units wider than the margins. It returns the top plus 3.5
    ''' body lines: with a 16-unit body font that is 16 × 1.3 × 3.5 = 72.8, rounded when converted
    ''' to Integer.
    ''' </summary>
    Private Function DrawHeader(ev As Printing.PrintPageEventArgs, PrintFont As Font, PrintFontH As Font) As Integer

        Dim xc As Integer
        Dim yc As Integer

        xc = ev.MarginBounds.Left + (ev.MarginBounds.Width * 0.5) - (0.5 * ev.Graphics.MeasureString("Inspection Report", PrintFontH).Width)
        yc = ev.MarginBounds.Top
        ev.Graphics.DrawString("Inspection Report", PrintFontH, Brushes.Black, xc, yc + (PrintFontH.Height * 1))
        ev.Graphics.DrawRectangle(Pens.Black, ev.MarginBounds.Left, yc, ev.MarginBounds.Width + 20, PrintFontH.Height * 3)

        Dim LineSpacing As Double = PrintFont.Height
        LineSpacing *= 1.3 'Line Spacing to 1.3
        Return yc + LineSpacing * 3.5
    End Function

    ''' <summary>
    ''' Repeats the eight column titles from DrawLegend, then adds a boxed line with the page number
    ''' on the left and the preview timestamp on the right. It returns yc moved down by two lines.
    ''' </summary>
    Private Function DrawFooter(ev As Printing.PrintPageEventArgs, PrintFont As Font, yc As Integer) As Integer
        Dim xc As Integer
        Dim head() As String = {"Feature", "Axis", "Nominal", "Up.Tol", "Low.Tol", "Measured", "Dev.", "OOT"}
        Dim LineSpacing As Double = PrintFont.Height

        LineSpacing *= 1.3 'Line Spacing to 1.3

        For cnt = 1 To 8
            ' Each title is centered in its eighth: Left + Width/16 + (cnt - 1) × Width/8, minus
            ' half the text width. With Width 800, the first center is Left + 50 and the eighth is
            ' Left + 750.
            xc = ev.MarginBounds.Left + (0.125 * ev.MarginBounds.Width * 0.5) + (0.125 * (cnt - 1) * ev.MarginBounds.Width) - (ev.Graphics.MeasureString(head(cnt - 1), PrintFont).Width * 0.5)

            ' The last cell is 20 units wider to line up with the OOT column past the right
            ' margin, and its text moves 10 units right to stay centered in that cell.
            If cnt = 8 Then
                ev.Graphics.DrawRectangle(Pens.Black, CSng(ev.MarginBounds.Left + (0.125 * (cnt - 1) * ev.MarginBounds.Width)), yc, CSng((ev.MarginBounds.Width * 0.125) + 20), CSng(LineSpacing))
                ev.Graphics.DrawString(head(cnt - 1), PrintFont, Brushes.Black, xc + 10, yc + (LineSpacing * 0.15))
            Else
                ev.Graphics.DrawRectangle(Pens.Black, CSng(ev.MarginBounds.Left + (0.125 * (cnt - 1) * ev.MarginBounds.Width)), yc, CSng(ev.MarginBounds.Width * 0.125), CSng(LineSpacing))
                ev.Graphics.DrawString(head(cnt - 1), PrintFont, Brushes.Black, xc, yc + (LineSpacing * 0.15))
            End If
        Next

        yc += LineSpacing

        head(0) = " Page : " & PageCounter
        xc = ev.MarginBounds.Left
        ev.Graphics.DrawString(head(0), PrintFont, Brushes.Black, xc, yc + (LineSpacing * 0.15))
        head(0) = PrintTimeStamp & " "
        xc = ev.MarginBounds.Right - ev.Graphics.MeasureString(head(0), PrintFont).Width
        ev.Graphics.DrawString(head(0), PrintFont, Brushes.Black, xc + 20, yc + (LineSpacing * 0.15))


        ev.Graphics.DrawRectangle(Pens.Black, ev.MarginBounds.Left, yc, ev.MarginBounds.Width + 20, CSng(LineSpacing))

        yc += LineSpacing

        Return yc

    End Function
    ''' <summary>
    ''' Draws the boxed row of eight column titles at yc, with the same geometry as DrawFooter, and
    ''' returns yc one line lower, rounded because yc is an Integer.
    ''' </summary>
    Private Function DrawLegend(ev As Printing.PrintPageEventArgs, PrintFont As Font, yc As Integer) As Integer
        Dim xc As Integer
        Dim head() As String = {"Feature", "Axis", "Nominal", "Up.Tol", "Low.Tol", "Measured", "Dev.", "OOT"}
        Dim LineSpacing As Double = PrintFont.Height

        LineSpacing *= 1.3 'Line Spacing to 1.3

        For cnt = 1 To 8
            xc = ev.MarginBounds.Left + (0.125 * ev.MarginBounds.Width * 0.5) + (0.125 * (cnt - 1) * ev.MarginBounds.Width) - (ev.Graphics.MeasureString(head(cnt - 1), PrintFont).Width * 0.5)

            If cnt = 8 Then
                ev.Graphics.DrawRectangle(Pens.Black, CSng(ev.MarginBounds.Left + (0.125 * (cnt - 1) * ev.MarginBounds.Width)), yc, CSng((ev.MarginBounds.Width * 0.125) + 20), CSng(LineSpacing))
                ev.Graphics.DrawString(head(cnt - 1), PrintFont, Brushes.Black, xc + 10, yc + (LineSpacing * 0.15))
            Else
                ev.Graphics.DrawRectangle(Pens.Black, CSng(ev.MarginBounds.Left + (0.125 * (cnt - 1) * ev.MarginBounds.Width)), yc, CSng(ev.MarginBounds.Width * 0.125), CSng(LineSpacing))
                ev.Graphics.DrawString(head(cnt - 1), PrintFont, Brushes.Black, xc, yc + (LineSpacing * 0.15))

            End If
        Next

        yc += LineSpacing

        Return yc

    End Function

End Class
