' Exports inspection dimension results to an .xlsx workbook through EPPlus, following a rules
' object loaded from RulesFile. Excel02 chooses a destination, asking with a save dialog when none
' is given, then opens or creates the package. It then walks mInspections, taking either the one
' at inspIndex or every enabled one. For each inspection it can build its own sheet with logos,
' header block, trace-field values and one row per dimension, and it can also append one column or
' one row to a shared SUMMARY sheet, depending on CumulativeStyle. The SkipSummarySheetRemoval
' flag persists across iterations, so an existing summary can be discarded only on the first
' cumulative pass. The package is saved once, at the end.
Imports System.IO
Partial Public Class clsInspections

    ''' <summary>
    ''' Returns False when the dialog is cancelled, the rules fail to load, the user gives up on a
    ''' locked file, or a summary scan runs past 10000 cells; otherwise True. A nonzero
    ''' AnglesVisualization sends angle values through ToDMS.
    ''' </summary>
    Public Function Excel02(ByVal inspIndex As Integer, ByVal RulesFile As String, ByVal DstFile As String, ByVal AnglesVisualization As Integer) As Boolean
        ' An empty DstFile triggers a save dialog, and the chosen path is stored in settings so
        ' the next dialog starts in the same folder.
        If DstFile = "" Then
            Dim Dialog As New System.Windows.Forms.SaveFileDialog
            Dialog.Filter = "Excel *.xlsx|*.xlsx"
            ' If the stored path cannot be turned into a parent folder, the exception is swallowed
            ' and the dialog opens at its default folder.
            Try
                Dialog.InitialDirectory = My.Computer.FileSystem.GetParentPath(My.Settings.Excel02LastDst)
            Catch ex As Exception

            End Try
            ' No overwrite prompt, because an existing workbook is opened and added to rather than
            ' replaced.
            Dialog.OverwritePrompt = False
            If Dialog.ShowDialog() = DialogResult.Cancel Then Return False
            DstFile = Dialog.FileName
            My.Settings.Excel02LastDst = DstFile
        End If
        Dim ER As New clsExcel02Rules
        ' ER supplies decimals, column keywords, headers and cumulative options, so nothing is
        ' written if the rules cannot be loaded.
        If Not LoadExcel02Rules(RulesFile, ER) Then Return False

        ' dec sets the decimal count in every number format built below as "0." plus dec zeros;
        ' for example, dec = 3 gives "0.000".
        Dim dec As Integer = ER.Decimals
        Dim fnum As Integer = 0

        If My.Computer.FileSystem.FileExists(DstFile) Then
        End If
        ' Creates the parent folder up front so that pack.Save at the end has somewhere to write.
        If Not My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.GetParentPath(DstFile)) Then Directory.CreateDirectory(My.Computer.FileSystem.GetParentPath(DstFile))
        Dim fi As New FileInfo(DstFile)
' Retry point: if EPPlus cannot open the file, OK jumps back here to try again and Cancel aborts
' with False.
begin:
        Dim pack As OfficeOpenXml.ExcelPackage
        Try
            pack = New OfficeOpenXml.ExcelPackage(fi)
        Catch ex As Exception
            If MsgBox("EPPlus failed. File may be locked! Please check and close " & DstFile, MsgBoxStyle.Exclamation + vbOKCancel) = vbCancel Then Return False
            GoTo begin
        End Try

        ' i is the position in mInspections and is incremented at nxtinsp even for skipped
        ' entries, so it lines up with inspIndex.
        Dim i As Integer = 0
        ' True unless there is exactly one inspection. While True, the first cumulative pass
        ' deletes any existing SUMMARY sheet; with a single inspection, an existing summary is
        ' kept and appended to.
        Dim SkipSummarySheetRemoval As Boolean = True
        If mInspections.Count = 1 Then SkipSummarySheetRemoval = False
        For Each inspection As clsInspection In mInspections
            ' A non-negative inspIndex exports only that position, whether or not it is enabled;
            ' -1 exports every enabled inspection.
            If inspIndex > -1 Then
                If i <> inspIndex Then GoTo nxtinsp
            Else
                If Not inspection.Enabled Then GoTo nxtinsp
            End If

            If ER.CreateSingle Then
                ' ef is the rightmost column of the title and header area, never less than 8. Only
                ' 8, 9 and 10 have title-row and second-logo layouts below.
                Dim ef As Integer = ER.ContentCols
                If ef <= 8 Then ef = 8

                ' The sheet name comes from the inspection time in local time, formatted as
                ' hours-minutes-seconds followed by day-month-year.
                Dim sh As String = inspection.InspDate.ToLocalTime.ToString("HH-mm-ss dd-MM-yyyy") & ""
                ' Without overwrite, " (1)", " (2)" and so on are tried until the name is unused.
                ' The base name is rebuilt each pass so suffixes do not accumulate.
                If ER.Overwrite_Single = False Then
                    Dim c As Integer = 0
                    Do While pack.Workbook.Worksheets(sh) IsNot Nothing
                        sh = inspection.InspDate.ToLocalTime.ToString("HH-mm-ss dd-MM-yyyy") & ""
                        c += 1
                        sh &= " (" & c & ")"
                    Loop
                Else
                    ' With overwrite, a sheet of the same name is removed first so Add does not
                    ' collide with it.
                    Dim d As Integer = 0
                    Dim ws As OfficeOpenXml.ExcelWorksheet = pack.Workbook.Worksheets(sh)
                    If ws IsNot Nothing Then pack.Workbook.Worksheets.Delete(sh)
                End If

                Dim osh As OfficeOpenXml.ExcelWorksheet = pack.Workbook.Worksheets.Add(sh)
                ' Moving the new sheet to the front keeps the latest exported inspection first in
                ' the workbook.
                pack.Workbook.Worksheets.MoveToStart(osh.Name)

                ' The left logo is scaled to 60 pixels high at its own aspect ratio; for example,
                ' a 200x100 image becomes 120x60. Any load failure, such as a missing file, just
                ' leaves the logo out.
                Try
                    Using img As System.Drawing.Image = System.Drawing.Image.FromFile(ER.Img1Path)
                        Dim pic As OfficeOpenXml.Drawing.ExcelPicture = osh.Drawings.AddPicture("picture1", img)
                        Dim ratio As Double = img.Width / img.Height
                        pic.SetSize(CInt(60 * ratio), 60)
                        ' SetPosition takes zero-based row and column plus pixel offsets; the
                        ' negative offsets pull the picture up and left into the tall title row.
                        pic.SetPosition(1, -60, 1, -40)
                    End Using
                Catch ex As Exception

                End Try

                Try
                    Using img As System.Drawing.Image = System.Drawing.Image.FromFile(ER.Img2Path)
                        Dim pic As OfficeOpenXml.Drawing.ExcelPicture = osh.Drawings.AddPicture("picture2", img)
                        Dim ratio As Double = img.Width / img.Height
                        pic.SetSize(CInt(60 * ratio), 60)
                        If ef <= 8 Then
                            pic.SetPosition(1, -60, 7, -40)
                        End If
                        If ef = 9 Then
                            pic.SetPosition(1, -60, 8, -40)
                        End If
                        If ef = 10 Then
                            pic.SetPosition(1, -60, 9, -40)
                        End If
                    End Using
                Catch ex As Exception

                End Try

                osh.View.ShowGridLines = False
                osh.Row(1).Height = 50
                osh.Column(1).Width = 10
                osh.Column(2).Width = 10
                osh.Column(3).Width = 10
                osh.Column(4).Width = 10
                osh.Column(5).Width = 10
                osh.Column(6).Width = 10
                osh.Column(7).Width = 10
                osh.Column(8).Width = 10
                osh.Cells.Style.Font.Name = "Calibri"
                osh.Cells.Style.Font.Size = 8

                ' Title row layout: A1:B1 holds the left logo, a middle block from C holds
                ' Header1, and a right block holds the second logo. The middle and right blocks
                ' widen with ef.
                Dim cl As OfficeOpenXml.ExcelRange = osh.Cells("A1:B1")
                cl.Merge = True
                BorderAround(cl)
                If ef = 8 Then
                    cl = osh.Cells("C1:F1")
                    cl.Merge = True
                    BorderAround(cl)
                    cl = osh.Cells("G1:H1")
                    cl.Merge = True
                    BorderAround(cl)
                End If
                If ef = 9 Then
                    cl = osh.Cells("C1:G1")
                    cl.Merge = True
                    BorderAround(cl)
                    cl = osh.Cells("H1:I1")
                    cl.Merge = True
                    BorderAround(cl)
                End If
                If ef = 10 Then
                    cl = osh.Cells("C1:H1")
                    cl.Merge = True
                    BorderAround(cl)
                    cl = osh.Cells("I1:J1")
                    cl.Merge = True
                    BorderAround(cl)
                End If
                ' Header1 goes into C1, the top-left cell of the merged middle block, which is
                ' where the merged range's content lives.
                osh.Cells("C1").Style.Font.SetFromFont(New Font("Arial", 16, FontStyle.Bold))
                osh.Cells("C1").RichText.Add(ER.Header1)
                osh.Cells("C1").Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                osh.Cells("C1").Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center

                ' Row 2 is one merged cell across the full width, holding Header2.
                If ef = 8 Then
                    cl = osh.Cells("A2:H2")
                    cl.Merge = True
                    BorderAround(cl)
                End If
                If ef = 9 Then
                    cl = osh.Cells("A2:I2")
                    cl.Merge = True
                    BorderAround(cl)
                End If
                If ef = 10 Then
                    cl = osh.Cells("A2:J2")
                    cl.Merge = True
                    BorderAround(cl)
                End If
                osh.Cells("A2").RichText.Add(ER.Header2)
                osh.Cells("A2").Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                osh.Cells("A2").Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center

                ' Header rows 3 to HeaderRows+2 are each split into four merged slots: A:B, C:D,
                ' E:F, and G through column ef.
                For i1 As Integer = 1 To ER.HeaderRows
                    cl = osh.Cells(i1 + 2, 1, i1 + 2, 2)
                    cl.Merge = True
                    BorderAround(cl)

                    cl = osh.Cells(i1 + 2, 3, i1 + 2, 4)
                    cl.Merge = True
                    BorderAround(cl)

                    cl = osh.Cells(i1 + 2, 5, i1 + 2, 6)
                    cl.Merge = True
                    BorderAround(cl)

                    cl = osh.Cells(i1 + 2, 7, i1 + 2, ef)
                    cl.Merge = True
                    BorderAround(cl)
                Next
                ' GetHeaderV gives the text for each slot. A value in quotes is written literally
                ' without its quotes. Any other value is a trace-field name, matched on Name or
                ' KField, and every matching field's value is appended. For example, slot 3 (i2 =
                ' 3) lands in column 1+2*2 = 5, which is E. Empty entries leave the slot blank.
                For i1 As Integer = 1 To ER.HeaderRows
                    For i2 As Integer = 1 To 4
                        Dim h As String = ER.GetHeaderV(i1 - 1, i2 - 1)
                        If h = "" Then Continue For
                        If h.StartsWith(ControlChars.Quote) Then
                            osh.Cells(i1 + 2, 1 + (i2 - 1) * 2).RichText.Add(h.Trim(ControlChars.Quote))
                        Else
                            For Each tf As clsTraceField In inspection.TraceFields
                                If tf.Name = h Or tf.KField = h Then
                                    osh.Cells(i1 + 2, 1 + (i2 - 1) * 2).RichText.Add(tf.Value)
                                End If
                            Next
                        End If
                    Next
                Next

                ' r0 always holds the last row written; the column caption row is HeaderRows+3.
                Dim r0 As Integer = ER.HeaderRows + 2
                r0 += 1

                ' ContentV holds one keyword per content column. The caption row shows the keyword
                ' itself, except "NO", which leaves a bordered blank cell.
                For i1 As Integer = 1 To ER.ContentCols
                    cl = osh.Cells(r0, i1)
                    BorderAround(cl)
                    If ER.ContentV(i1 - 1) <> "NO" Then
                        osh.Cells(r0, i1).RichText.Add(ER.ContentV(i1 - 1))
                    End If
                Next
                ' State carried across dimensions: n1 is the latest non-empty comment, n is the
                ' last comment printed, r is the last name printed, and ref is the last name plus
                ' reference printed.
                Dim n1 As String = ""
                Dim n As String = ""
                Dim s As String = ""
                Dim r As String = ""
                Dim ref As String = ""
                Dim rf As String = ""

                For Each dimension As clsDimension In inspection.Dimensions
                    ' A dimension with an empty Text1 inherits the previous comment, so the
                    ' comment block is not printed again.
                    If dimension.Text1 <> "" Then n1 = dimension.Text1

                    If n1 <> n Then
                        n = n1
                        ' "%20%" marks line breaks in a comment: it is swapped for Chr(4) and
                        ' split, and each piece gets its own bold, centered, merged A:H row. For
                        ' example, "A%20%B" gives two rows. With IgnoreComments_Single, nothing is
                        ' printed, but n is still updated.
                        Dim g1() As String = n.Replace("%20%", Chr(4)).Split(Chr(4))
                        Dim sr As String = ""
                        If ER.IgnoreComments_Single = False Then
                            For Each sr1 As String In g1
                                sr = sr1
                                r0 += 1
                                cl = osh.Cells(r0, 1, r0, 8)
                                cl.Merge = True
                                osh.Cells(r0, 1).Style.Font.SetFromFont(New Font("Arial", 8, FontStyle.Bold))
                                osh.Cells(r0, 1).RichText.Add(sr)
                                osh.Cells(r0, 1).Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                                osh.Cells(r0, 1).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                            Next
                        End If
                    End If

                    ' Each dimension gets its own row after any comment rows.
                    r0 += 1

                    ' Each content column's keyword decides what goes into this dimension's cell.
                    For i1 As Integer = 1 To ER.ContentCols
                        cl = osh.Cells(r0, i1)
                        Select Case ER.ContentV(i1 - 1)
                            ' NAME prints only when the name changes. Unless NameOnSameLine_Single
                            ' is set, the name goes on its own gray merged A:D row and r0
                            ' advances, so the following columns' values land on the next row.
                            Case "NAME"
                                s = dimension.Name
                                If s <> r Then
                                    r = s
                                    If Not ER.NameOnSameLine_Single Then
                                        cl = osh.Cells(r0, 1, r0, 4)
                                        cl.Merge = True
                                        cl.Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                                        cl.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                                        osh.Cells(r0, i1).RichText.Add(r)
                                        r0 += 1

                                    Else
                                        osh.Cells(r0, i1).RichText.Add(r)
                                    End If
                                End If
                            ' NAME_ uses the same change test and the same r, but always stays on
                            ' the value row without a banner.
                            Case "NAME_"
                                s = dimension.Name
                                If s <> r Then
                                    r = s
                                    osh.Cells(r0, i1).RichText.Add(r)
                                End If

                            ' ID joins name and axis with a hyphen, for example "P1-X".
                            Case "ID"
                                osh.Cells(r0, i1).RichText.Add(dimension.Name & "-" & dimension.Axis)

                            ' The reference prints only when the name plus reference pair changes,
                            ' so consecutive axes of one name with the same reference show it
                            ' once.
                            Case "REF"
                                rf = dimension.Name & dimension.DimReference
                                If rf <> ref Then
                                    ref = rf
                                    osh.Cells(r0, i1).RichText.Add(dimension.DimReference)
                                End If

                            Case "AXIS"
                                osh.Cells(r0, i1).RichText.Add(dimension.Axis)

                            Case "NOM"
                                ' The condition holds only for angles when AnglesVisualization is
                                ' nonzero. Such values are written as ToDMS output, right-aligned;
                                ' everything else stays numeric with the dec-decimal format. Nom
                                ' is never rounded, even with RoundNumbers.
                                If dimension.IsAngle And AnglesVisualization Then
                                    osh.Cells(r0, i1).Value = ToDMS(dimension.Nom, AnglesVisualization)
                                    osh.Cells(r0, i1).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
                                Else
                                    osh.Cells(r0, i1).Value = dimension.Nom
                                    osh.Cells(r0, i1).Style.Numberformat.Format = "0." & New String("0", dec)
                                End If

                            Case "MEA"
                                If dimension.IsAngle And AnglesVisualization Then
                                    osh.Cells(r0, i1).Value = ToDMS(dimension.Meas, AnglesVisualization)
                                    osh.Cells(r0, i1).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
                                Else
                                    ' RoundNumbers formats then parses back, so the cell stores
                                    ' the rounded value. For example, 1.23456 with dec = 3 becomes
                                    ' 1.235. Without it, full precision is stored and only the
                                    ' display is rounded.
                                    If ER.RoundNumbers Then
                                        osh.Cells(r0, i1).Value = CDbl(dimension.Meas.ToString("0." & New String("0", dec)))
                                    Else
                                        osh.Cells(r0, i1).Value = dimension.Meas
                                    End If
                                    osh.Cells(r0, i1).Style.Numberformat.Format = "0." & New String("0", dec)
                                End If

                            Case "UT"
                                ' UT and LT cells are filled only when that tolerance is in use;
                                ' otherwise they stay blank.
                                If dimension.IsUTUsed Then
                                    If dimension.IsAngle And AnglesVisualization Then
                                        osh.Cells(r0, i1).Value = ToDMS(dimension.UT, AnglesVisualization)
                                        osh.Cells(r0, i1).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
                                    Else
                                        If ER.RoundNumbers Then
                                            osh.Cells(r0, i1).Value = CDbl(dimension.UT.ToString("0." & New String("0", dec)))
                                        Else
                                            osh.Cells(r0, i1).Value = dimension.UT
                                        End If
                                        osh.Cells(r0, i1).Style.Numberformat.Format = "0." & New String("0", dec)
                                    End If
                                End If

                            Case "LT"
                                If dimension.IsLTUsed Then
                                    If dimension.IsAngle And AnglesVisualization Then
                                        osh.Cells(r0, i1).Value = ToDMS(dimension.LT, AnglesVisualization)
                                        osh.Cells(r0, i1).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
                                    Else
                                        If ER.RoundNumbers Then
                                            osh.Cells(r0, i1).Value = CDbl(dimension.LT.ToString("0." & New String("0", dec)))
                                        Else
                                            osh.Cells(r0, i1).Value = dimension.LT
                                        End If
                                        osh.Cells(r0, i1).Style.Numberformat.Format = "0." & New String("0", dec)
                                    End If
                                End If

                            Case "DEV"
                                If dimension.IsAngle And AnglesVisualization Then
                                    osh.Cells(r0, i1).Value = ToDMS(dimension.Dev, AnglesVisualization)
                                    osh.Cells(r0, i1).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
                                Else
                                    If ER.RoundNumbers Then
                                        osh.Cells(r0, i1).Value = CDbl(dimension.Dev.ToString("0." & New String("0", dec)))
                                    Else
                                        osh.Cells(r0, i1).Value = dimension.Dev
                                    End If
                                    osh.Cells(r0, i1).Style.Numberformat.Format = "0." & New String("0", dec)
                                End If

                            ' A numeric GraphString is written as a number, or as ToDMS output for
                            ' angles; any other GraphString is written as text as it stands. The
                            ' font turns red whenever OOT is nonzero.
                            Case "OOT"
                                If IsNumeric(dimension.GraphString) Then
                                    If dimension.IsAngle And AnglesVisualization Then
                                        osh.Cells(r0, i1).Value = ToDMS(CDbl(dimension.GraphString), AnglesVisualization)
                                        osh.Cells(r0, i1).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
                                    Else
                                        If ER.RoundNumbers Then
                                            osh.Cells(r0, i1).Value = CDbl(CDbl(dimension.GraphString).ToString("0." & New String("0", dec)))
                                        Else
                                            osh.Cells(r0, i1).Value = CDbl(dimension.GraphString)
                                        End If
                                        osh.Cells(r0, i1).Style.Numberformat.Format = "0." & New String("0", dec)
                                    End If

                                Else
                                    osh.Cells(r0, i1).Value = dimension.GraphString
                                End If
                                If dimension.OOT <> 0 Then osh.Cells(r0, i1).Style.Font.Color.SetColor(System.Drawing.Color.Red)


                            Case "OK"
                                ' Pass or Fail depends only on whether GraphString is numeric,
                                ' while the red color still follows OOT.
                                If IsNumeric(dimension.GraphString) Then
                                    osh.Cells(r0, i1).Value = "Fail"
                                Else
                                    osh.Cells(r0, i1).Value = "Pass"
                                End If
                                If dimension.OOT <> 0 Then osh.Cells(r0, i1).Style.Font.Color.SetColor(System.Drawing.Color.Red)
                                osh.Cells(r0, i1).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                        End Select
                    Next

                Next

            End If

            ' Column-wise summary: A to E describe each dimension, and every inspection adds one
            ' column from F rightward, with Date in row 2, Time in row 3, trace fields from row 4,
            ' then one row per dimension.
            If ER.CreateCumulative And ER.CumulativeStyle = 0 Then '0 = column wise, 1 = row wise

                Dim found As Boolean = False
                ' The sheet search ignores case, but the delete and lookups below use the exact
                ' name "SUMMARY".
                For Each ws As OfficeOpenXml.ExcelWorksheet In pack.Workbook.Worksheets
                    If ws.Name.ToUpper = "SUMMARY" Then found = True
                Next
                If found And SkipSummarySheetRemoval Then
                    pack.Workbook.Worksheets.Delete("SUMMARY")
                    found = False
                End If
                ' The flag is cleared after the first cumulative pass, so later inspections in the
                ' same run append to the sheet rather than rebuild it.
                If SkipSummarySheetRemoval Then SkipSummarySheetRemoval = False
                Dim wsSum As OfficeOpenXml.ExcelWorksheet
                If Not found Then
                    wsSum = pack.Workbook.Worksheets.Add("SUMMARY")
                End If
                ' Fetched again by name so wsSum is set whether the sheet was just added or
                ' already existed.
                wsSum = pack.Workbook.Worksheets("SUMMARY")

                ' The F4 anchor gives nr1 = 4 and nc1 = 6.
                Dim nr1 As Integer = wsSum.Cells("F4").Start.Row
                Dim nc1 As Integer = wsSum.Cells("F4").Start.Column

                ' TFNameSummary is a comma list of trace-field names; splitting an empty string
                ' still yields one empty entry, so arr.Count is at least 1.
                Dim arr() As String = ER.TFNameSummary.Split(",")
                Dim r0 As Integer
                If Not found Then
                    ' On a new sheet, dimension rows start at nr1+arr.Count+1 with captions one
                    ' row above. For example, two names give captions on row 6 and data from row
                    ' 7.
                    r0 = nr1 + arr.Count + 1
                    wsSum.Cells(r0 - 1, 1).Value = "Name"
                    wsSum.Cells(r0 - 1, 2).Value = "Axis"
                    wsSum.Cells(r0 - 1, 3).Value = "Nom"
                    wsSum.Cells(r0 - 1, 4).Value = "UT"
                    wsSum.Cells(r0 - 1, 5).Value = "LT"
                    Dim pn As String = 0
                    ' The name is written only on the first row of each run of equal names.
                    For Each d As clsDimension In inspection.Dimensions
                        If pn <> d.Name Then
                            wsSum.Cells(r0, 1).Value = d.Name
                            pn = d.Name
                        End If
                        wsSum.Cells(r0, 2).Value = d.Axis
                        If ER.RoundNumbers Then
                            wsSum.Cells(r0, 3).Value = CDbl(d.Nom.ToString("0." & New String("0", dec)))
                            If d.IsUTUsed Then wsSum.Cells(r0, 4).Value = CDbl(d.UT.ToString("0." & New String("0", dec)))
                            If d.IsLTUsed Then wsSum.Cells(r0, 5).Value = CDbl(d.LT.ToString("0." & New String("0", dec)))
                        Else
                            wsSum.Cells(r0, 3).Value = d.Nom
                            If d.IsUTUsed Then wsSum.Cells(r0, 4).Value = d.UT
                            If d.IsLTUsed Then wsSum.Cells(r0, 5).Value = d.LT
                        End If
                        wsSum.Cells(r0, 3).Style.Numberformat.Format = "0." & New String("0", dec)
                        If d.IsUTUsed Then wsSum.Cells(r0, 4).Style.Numberformat.Format = "0." & New String("0", dec)
                        If d.IsLTUsed Then wsSum.Cells(r0, 5).Style.Numberformat.Format = "0." & New String("0", dec)
                        r0 += 1
                    Next
                End If
                ' Scans the Time row (nr1-1) rightward from F for the first empty cell, which
                ' becomes this inspection's column. After 10000 occupied cells, the package is
                ' disposed and the method returns False.
                Dim found1 As Integer = 0
                Do
                    If CStr(wsSum.GetValue(nr1 - 1, nc1)) = "" Then
                        Exit Do
                    Else
                        found1 += 1
                        If found1 >= 10000 Then
                            MsgBox("Search too far!", MsgBoxStyle.Critical)
                            pack.Dispose()
                            Return False
                        End If
                        nc1 += 1
                    End If
                Loop

                For Each tf As clsTraceField In inspection.TraceFields
                    If tf.Name = "Date" Then
                        wsSum.Cells(nr1 - 2, nc1).Value = tf.Value
                    End If
                    If tf.Name = "Time" Then
                        wsSum.Cells(nr1 - 1, nc1).Value = tf.Value
                    End If
                Next

                ' Trace values go down from row nr1, one per arr entry. On a new sheet, the
                ' entry's text is also written as a label in the column just left of this
                ' inspection's column.
                r0 = nr1
                If arr.Count > 0 Then
                    For Each test As String In arr
                        For Each tf As clsTraceField In inspection.TraceFields
                            If tf.Name = test Or tf.KField = test Then
                                wsSum.Cells(r0, nc1).Value = tf.Value
                            End If
                            If Not found Then wsSum.Cells(r0, nc1 - 1).Value = test
                        Next
                        r0 += 1
                    Next
                End If

                ' Below the trace rows goes the sequence number nc1-5; column F gives 1 and G
                ' gives 2.
                wsSum.Cells(r0, nc1).Value = nc1 - 5
                ' Dimension values restart at the first dimension row and are placed by position,
                ' so each inspection must list its dimensions in the same order as the one that
                ' built the sheet.
                r0 = nr1 + arr.Count + 1

                For Each d As clsDimension In inspection.Dimensions
                    ' CumulativeValuesType picks the value: 0 is Meas, 1 is Dev and 2 is OOT.
                    ' RoundNumbers stores the rounded number as above.
                    If ER.RoundNumbers Then
                        If ER.CumulativeValuesType = 0 Then wsSum.Cells(r0, nc1).Value = CDbl(d.Meas.ToString("0." & New String("0", dec)))
                        If ER.CumulativeValuesType = 1 Then wsSum.Cells(r0, nc1).Value = CDbl(d.Dev.ToString("0." & New String("0", dec)))
                        If ER.CumulativeValuesType = 2 Then If Math.Abs(d.OOT) > 0 Then wsSum.Cells(r0, nc1).Value = CDbl(d.OOT.ToString("0." & New String("0", dec))) Else wsSum.Cells(r0, nc1).Value = CDbl(d.OOT.ToString("0." & New String("0", dec)))
                    Else
                        If ER.CumulativeValuesType = 0 Then wsSum.Cells(r0, nc1).Value = d.Meas
                        If ER.CumulativeValuesType = 1 Then wsSum.Cells(r0, nc1).Value = d.Dev
                        If ER.CumulativeValuesType = 2 Then If Math.Abs(d.OOT) > 0 Then wsSum.Cells(r0, nc1).Value = d.OOT Else wsSum.Cells(r0, nc1).Value = d.OOT
                    End If
                    wsSum.Cells(r0, nc1).Style.Numberformat.Format = "0." & New String("0", dec)
                    ' With CumulativeColor, any nonzero OOT turns the value red.
                    If ER.CumulativeColor Then If Math.Abs(d.OOT) > 0 Then wsSum.Cells(r0, nc1).Style.Font.Color.SetColor(System.Drawing.Color.Red)
                    r0 += 1
                Next

            End If


            ' Row-wise summary: rows 1 to 5 describe each dimension in its own column, and every
            ' inspection adds one row from row 6 downward, with Date in B, Time in C, trace fields
            ' from D, a sequence number, then one column per dimension.
            If ER.CreateCumulative And ER.CumulativeStyle = 1 Then '0 = column wise, 1 = row wise

                Dim found As Boolean = False
                For Each ws As OfficeOpenXml.ExcelWorksheet In pack.Workbook.Worksheets
                    If ws.Name.ToUpper = "SUMMARY" Then found = True
                Next
                If found And SkipSummarySheetRemoval Then
                    pack.Workbook.Worksheets.Delete("SUMMARY")
                    found = False
                End If
                If SkipSummarySheetRemoval Then SkipSummarySheetRemoval = False

                Dim arr() As String = ER.TFNameSummary.Split(",")
                Dim a As String = ""
                If Not found Then
                    Dim wsSum As OfficeOpenXml.ExcelWorksheet = pack.Workbook.Worksheets.Add("SUMMARY")
                End If
                Dim wsSum1 As OfficeOpenXml.ExcelWorksheet = pack.Workbook.Worksheets("SUMMARY")
                ' The F6 anchor gives nr1 = 6 and nc1 = 6.
                Dim nr1 As Integer = wsSum1.Cells("F6").Start.Row
                Dim nc1 As Integer = wsSum1.Cells("F6").Start.Column
                Dim r As Integer = nr1
                ' Dimension columns start at nc1+arr.Count-1; for example, two trace names put the
                ' first dimension in column 7 (G) and the captions in F.
                Dim c As Integer = nc1 + arr.Count - 1
                Dim c0 As Integer = c
                If Not found Then
                    ' On a new sheet, captions Name to LT fill rows 1 to 5 of the column before
                    ' the first dimension, and each dimension fills the same five rows of its own
                    ' column.
                    wsSum1.Cells(nr1 - 5, c0 - 1).Value = "Name"
                    wsSum1.Cells(nr1 - 4, c0 - 1).Value = "Axis"
                    wsSum1.Cells(nr1 - 3, c0 - 1).Value = "Nom"
                    wsSum1.Cells(nr1 - 2, c0 - 1).Value = "UT"
                    wsSum1.Cells(nr1 - 1, c0 - 1).Value = "LT"
                    a = ""
                    For Each d As clsDimension In inspection.Dimensions
                        If a <> d.Name Then
                            wsSum1.Cells(1, c0).Value = d.Name
                            a = d.Name
                        End If
                        wsSum1.Cells(2, c0).Value = d.Axis
                        If ER.RoundNumbers Then
                            wsSum1.Cells(3, c0).Value = CDbl(d.Nom.ToString("0." & New String("0", dec)))
                            If d.IsUTUsed Then wsSum1.Cells(4, c0).Value = CDbl(d.UT.ToString("0." & New String("0", dec)))
                            If d.IsLTUsed Then wsSum1.Cells(5, c0).Value = CDbl(d.LT.ToString("0." & New String("0", dec)))
                        Else
                            wsSum1.Cells(3, c0).Value = d.Nom
                            If d.IsUTUsed Then wsSum1.Cells(4, c0).Value = d.UT
                            If d.IsLTUsed Then wsSum1.Cells(5, c0).Value = d.LT
                        End If
                        wsSum1.Cells(3, c0).Style.Numberformat.Format = "0." & New String("0", dec)
                        If d.IsUTUsed Then wsSum1.Cells(4, c0).Style.Numberformat.Format = "0." & New String("0", dec)
                        If d.IsLTUsed Then wsSum1.Cells(5, c0).Style.Numberformat.Format = "0." & New String("0", dec)
                        c0 += 1
                    Next
                End If
                Dim found1 As Integer = 0
                Do
                    ' Scans the Time column (nc1-3, which is C) downward from row 6 for the first
                    ' empty row, which becomes this inspection's row. The same 10000-cell limit
                    ' applies.
                    If CStr(wsSum1.GetValue(nr1, nc1 - 3)) = "" Then
                        Exit Do
                    Else
                        found1 += 1
                        If found1 >= 10000 Then
                            MsgBox("Search too far!", MsgBoxStyle.Critical)
                            pack.Dispose()
                            Return False
                        End If
                        nr1 += 1
                    End If
                Loop

                For Each tf As clsTraceField In inspection.TraceFields
                    If tf.Name = "Date" Then
                        wsSum1.Cells(nr1, nc1 - 4).Value = tf.Value
                    End If
                    If tf.Name = "Time" Then
                        wsSum1.Cells(nr1, nc1 - 3).Value = tf.Value
                    End If
                Next

                ' Trace values run rightward from column D (nc1-2). On a new sheet, labels go one
                ' row above, into row 5.
                r = nr1
                c0 = nc1 - 2
                If arr.Count > 0 Then
                    For Each test As String In arr
                        For Each tf As clsTraceField In inspection.TraceFields
                            If tf.Name = test Or tf.KField = test Then
                                wsSum1.Cells(r, c0).Value = tf.Value
                            End If
                            If Not found Then wsSum1.Cells(r - 1, c0).Value = test
                        Next
                        c0 += 1
                    Next
                End If
                ' The sequence number nr1-5 follows the trace fields, so row 6 gets 1. With two
                ' trace names it lands in F, just before the first dimension column.
                wsSum1.Cells(r, c0).Value = nr1 - 5
                ' Dimension values restart at the first dimension column and are matched by
                ' position, as in the column-wise layout.
                c0 = nc1 + arr.Count - 1
                For Each d As clsDimension In inspection.Dimensions
                    If ER.RoundNumbers Then
                        If ER.CumulativeValuesType = 0 Then wsSum1.Cells(nr1, c0).Value = CDbl(d.Meas.ToString("0." & New String("0", dec)))
                        If ER.CumulativeValuesType = 1 Then wsSum1.Cells(nr1, c0).Value = CDbl(d.Dev.ToString("0." & New String("0", dec)))
                        If ER.CumulativeValuesType = 2 Then If Math.Abs(d.OOT) > 0 Then wsSum1.Cells(nr1, c0).Value = CDbl(d.OOT.ToString("0." & New String("0", dec))) Else wsSum1.Cells(nr1, c0).Value = CDbl(d.OOT.ToString("0." & New String("0", dec)))
                    Else
                        If ER.CumulativeValuesType = 0 Then wsSum1.Cells(nr1, c0).Value = d.Meas
                        If ER.CumulativeValuesType = 1 Then wsSum1.Cells(nr1, c0).Value = d.Dev
                        If ER.CumulativeValuesType = 2 Then If Math.Abs(d.OOT) > 0 Then wsSum1.Cells(nr1, c0).Value = d.OOT Else wsSum1.Cells(nr1, c0).Value = d.OOT
                    End If
                    wsSum1.Cells(nr1, c0).Style.Numberformat.Format = "0." & New String("0", dec)
                    If ER.CumulativeColor Then If Math.Abs(d.OOT) > 0 Then wsSum1.Cells(nr1, c0).Style.Font.Color.SetColor(System.Drawing.Color.Red)
                    c0 += 1
                Next
            End If

nxtinsp:
            i += 1
        Next
        ' Saves only when at least one output kind is enabled; otherwise the file on disk is left
        ' as it was.
        If ER.CreateSingle Or ER.CreateCumulative Then pack.Save()
        Debug.Print("Created...." & Format(Now, "mm:ss:nn"))
        ' Disposing releases the package and its file.
        pack.Dispose()
        Return True
    End Function

End Class
