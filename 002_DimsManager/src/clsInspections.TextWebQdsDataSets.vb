' Turns one inspection from mInspections into several outputs: a text report filled from an XML
' template, a QDS-style file, rows in a display DataSet or a history DataSet, and JSON that is
' returned or posted to a web endpoint. Text01 reads its layout and settings from the rules file,
' then fills each template line by repeated calls to ModifyOutStr, which replaces one $TAG$ per
' call. Dimensions are walked in list order, and an empty Name or Text1 keeps the previous group's
' value, so group headers are printed only when the value changes. The other methods read the
' inspection directly and do not depend on one another.
Imports System.IO
Imports Json.Net
Partial Public Class clsInspections


    ''' <summary>
    ''' Returns False if the user cancels the dialog or the rules file is missing, and True once the
    ''' report is written. Template lines come from Tables(0) column 0: row 0 is the header, row 1
    ''' the per-name line, row 2 the per-dimension line, row 3 the comment block and the optional
    ''' row 4 the totals.
    ''' </summary>
    Public Function Text01(ByVal InspIndex As Integer, ByVal RulesFile As String, ByVal DstFile As String, ByVal DoOpenFile As Boolean) As Boolean
        Dim data As String = ""
        Dim DS As DataSet
        Dim ViewDec As Integer
        Dim TFSrc As Integer
        Dim KforTF, GRR As Integer
        Dim Insp As clsInspection
        Dim Tf As clsTraceField
        Dim FL As Long
        Dim CurrName, AuxStr, CurrOmo, CurrOmoPrev, CurrName2 As String
        Dim FNumCurr As Integer
        Dim DSave As SaveFileDialog
        Dim p As String
        Dim Separators As String()

        ' With no destination given, the user is asked for one, and the choice is saved so the
        ' next dialog opens in the same folder.
        If DstFile = "" Then
            DSave = New SaveFileDialog
            DSave.Filter = "Text file *.txt|*.txt"
            Try
                DSave.InitialDirectory = My.Computer.FileSystem.GetParentPath(My.Settings.Text01LastDst)
            Catch ex As Exception

            End Try
            ' The overwrite prompt is off, and the chosen file is replaced without asking.
            DSave.OverwritePrompt = False
            If DSave.ShowDialog() = DialogResult.Cancel Then
                Return False
            End If
            DstFile = DSave.FileName
            My.Settings.Text01LastDst = DstFile
        End If

        ' The rules file is looked up only in the application folder, as "<RulesFile>.Text01.xml".
        If Not My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\" & RulesFile & ".Text01.xml") Then
            MsgBox("Rules file does not exists : " & My.Application.Info.DirectoryPath & "\" & RulesFile & ".Text01.xml", MsgBoxStyle.Critical)
            Return False
        End If

        DS = New DataSet
        DS.ReadXml(My.Application.Info.DirectoryPath & "\" & RulesFile & ".Text01.xml")

        ViewDec = 3
        TFSrc = 0
        KforTF = 0
        GRR = 0  'gestione GRR 06/12/2021
        ' The settings are read in order from column 1 of Tables(1): rows 0, 1, 2 and 5. The first
        ' read that fails ends the block, so that setting and every later one keep their default.
        Try
            ViewDec = CInt(DS.Tables(1).Rows(0).Item(1))
            TFSrc = CInt(DS.Tables(1).Rows(1).Item(1))
            KforTF = CInt(DS.Tables(1).Rows(2).Item(1))
            GRR = CInt(DS.Tables(1).Rows(5).Item(1))  'gestione GRR 06/12/2021
        Catch ex As Exception

        End Try
        If My.Computer.FileSystem.FileExists(DstFile) Then
        End If
        ' Only a missing parent folder is created, and file errors are not caught here.
        If Not My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.GetParentPath(DstFile)) Then
            Directory.CreateDirectory(My.Computer.FileSystem.GetParentPath(DstFile))
        End If
        Insp = mInspections(InspIndex)
        ' Trace field tags in the header use pattern mode 1, so the value replaces the tag with no
        ' padding. Both the field's Name and KField work as tags.
        data = DS.Tables(0).Rows(0).Item(0)
        For Each Tf In Insp.TraceFields
            If data.Contains("$" & Tf.Name & "$") Then
                ModifyOutStr("$" & Tf.Name & "$", Tf.Value, "L", data, 1)
            End If
            If data.Contains("$" & Tf.KField & "$") Then
                ModifyOutStr("$" & Tf.KField & "$", Tf.Value, "L", data, 1)
            End If
        Next
        ' These summary tags use TFSrc as the pattern mode, so a TFSrc of 0 keeps the template's
        ' column widths.
        If data.Contains("$NUM$") Then
            ModifyOutStr("$NUM$", CStr(Insp.Dimensions.Count), "R", data, TFSrc)
        End If
        If data.Contains("$OK$") Then
            ModifyOutStr("$OK$", CStr(Insp.Dimensions.Count - Insp.DimsOOT), "R", data, TFSrc)
        End If
        If data.Contains("$OOT$") Then
            ModifyOutStr("$OOT$", CStr(Insp.DimsOOT), "R", data, TFSrc)
        End If
        ' The percentages are rounded to whole numbers, for example 3 OOT dimensions out of 12
        ' gives "25" for $POOT$ and "75" for $POK$.
        If data.Contains("$POOT$") Then
            ModifyOutStr("$POOT$", Format(100 * (Insp.DimsOOT / Insp.Dimensions.Count), "0"), "R", data, TFSrc)
        End If
        If data.Contains("$POK$") Then
            ModifyOutStr("$POK$", Format(100 * ((Insp.Dimensions.Count - Insp.DimsOOT) / Insp.Dimensions.Count), "0"), "R", data, TFSrc)
        End If

        'Write file
        FL = FreeFile()
        ' Output mode truncates any existing file. Print writes no line break of its own, so each
        ' call appends vbCrLf.
        FileOpen(FL, DstFile, OpenMode.Output)
        If data <> "" Then
            Print(FL, data & vbCrLf)
        End If

        ' These values persist across dimensions so that comment and name headers appear only when
        ' their value changes.
        CurrName = ""
        CurrName2 = ""
        CurrOmo = ""
        CurrOmoPrev = ""
        FNumCurr = 0

        For Each [dim] As clsDimension In Insp.Dimensions

            'Commenti
            If [dim].Text1 <> "" Then
                ' An empty Text1 keeps the last comment, so a comment applies to every following
                ' dimension until a different one appears.
                CurrName = [dim].Text1
            End If
            data = DS.Tables(0).Rows(3).Item(0)
            ' The comment block is printed only when the comment changes and the row 3 template is
            ' not empty.
            If CurrName <> CurrName2 And data.Length > 0 Then
                CurrName2 = CurrName
                ' "%20%" separates comment lines inside Text1. It is swapped for Chr(4) so that a
                ' single-character Split can break it up.
                AuxStr = CurrName2.Replace("%20%", Chr(4))
                Dim DimensionNames As String() = AuxStr.Split(Chr(4))
                Dim DimensionName As String = ""
                Dim CommentString As String = ""
                Separators = data.Split(vbCr)
                For Each p In Separators
                    CommentString = p

                    ' A template line containing $COMMENT$ is replaced by one output line per
                    ' comment piece. Other template lines are copied as they are.
                    If CommentString.Contains("$COMMENT$") Then
                        For Each DimensionName In DimensionNames
                            ModifyOutStr("$COMMENT$", [dim].Name, "L", data, 1)
                            Print(FL, DimensionName & vbCrLf)
                        Next
                    Else
                        Print(FL, CommentString & vbCrLf)
                    End If

                Next


            End If


            'Name
            If [dim].Name <> "" Then
                ' The name line is printed once for each run of dimensions that share a name.
                ' $REF$ is taken from the first dimension of the run.
                CurrOmo = [dim].Name
            End If
            data = DS.Tables(0).Rows(1).Item(0)
            If CurrOmo <> CurrOmoPrev And data.Length > 0 Then
                ModifyOutStr("$NAME$", CurrOmo, "L", data, TFSrc)
                ModifyOutStr("$REF$", [dim].DimReference, "L", data, TFSrc)
                Print(FL, data & vbCrLf)
                CurrOmoPrev = CurrOmo
            End If

            'Dims

            Dim FormatStr As String
            ' With ViewDec 3 this gives "0.000", so 12.3456 is printed as "12.346".
            FormatStr = "0." & New String("0", ViewDec)
            data = DS.Tables(0).Rows(2).Item(0)
            ModifyOutStr("$NAME$", [dim].Name, "L", data, TFSrc)
            ModifyOutStr("$REF$", [dim].DimReference, "L", data, TFSrc)
            ModifyOutStr("$ID$", [dim].Name & "-" & [dim].Axis, "L", data, TFSrc)
            ModifyOutStr("$AXIS$", [dim].Axis, "L", data, TFSrc)
            ModifyOutStr("$NOM$", Format([dim].Nom, FormatStr), "R", data, TFSrc)
            ' An unused tolerance prints as zero when KforTF is 0 and as a blank otherwise.
            If Not [dim].IsLTUsed Then
                If KforTF = 0 Then
                    ModifyOutStr("$LT$", Format(0, FormatStr), "R", data, TFSrc)
                Else
                    ModifyOutStr("$LT$", " ", "L", data, TFSrc)
                End If
            Else
                ModifyOutStr("$LT$", Format([dim].LT, FormatStr), "R", data, TFSrc)
            End If
            If Not [dim].IsUTUsed Then
                If KforTF = 0 Then
                    ModifyOutStr("$UT$", Format(0, FormatStr), "R", data, TFSrc)
                Else
                    ModifyOutStr("$UT$", " ", "L", data, TFSrc)
                End If
            Else
                ModifyOutStr("$UT$", Format([dim].UT, FormatStr), "R", data, TFSrc)
            End If
            ' With both tolerances unused, GRR decides between zero and a blank. With a tolerance
            ' in use and GRR not 0, an OOT of 0 is blanked so that only out-of-tolerance values
            ' show.
            If Not [dim].IsUTUsed And Not [dim].IsLTUsed Then
                If GRR = 0 Then
                    ModifyOutStr("$OOT$", Format(0, FormatStr), "R", data, TFSrc)
                Else
                    ModifyOutStr("$OOT$", " ", "L", data, TFSrc)
                End If
            Else
                'gestione GRR 06/12/2021 begin
                If GRR = 0 Then
                    ModifyOutStr("$OOT$", Format([dim].OOT, FormatStr), "R", data, TFSrc)
                Else
                    If [dim].OOT = 0 Then
                        ModifyOutStr("$OOT$", " ", "L", data, TFSrc)
                    Else
                        ModifyOutStr("$OOT$", Format([dim].OOT, FormatStr), "R", data, TFSrc)
                    End If
                End If
                'gestione GRR 06/12/2021 end
            End If
            ModifyOutStr("$MEA$", Format([dim].Meas, FormatStr), "R", data, TFSrc)
            ModifyOutStr("$DEV$", Format([dim].Dev, FormatStr), "R", data, TFSrc)
            ModifyOutStr("$GRAPH$", [dim].GraphString, "L", data, TFSrc)
            ' $N$ numbers the dimension lines from 1 in list order.
            FNumCurr = FNumCurr + 1
            ModifyOutStr("$N$", CStr(FNumCurr), "L", data, TFSrc)

            Print(FL, data & vbCrLf)
        Next

        ' Totals 
        If DS.Tables(0).Rows.Count > 4 Then
            ' The totals line is written only when the rules file has a fifth template row.
            data = DS.Tables(0).Rows(4).Item(0)
            ' Unlike the header, the trace fields here use TFSrc as the pattern mode, so they can
            ' be padded to the tag width.
            For Each Tf In Insp.TraceFields
                If data.Contains("$" & Tf.Name & "$") Then
                    ModifyOutStr("$" & Tf.Name & "$", Tf.Value, "L", data, TFSrc)
                End If
                If data.Contains("$" & Tf.KField & "$") Then
                    ModifyOutStr("$" & Tf.KField & "$", Tf.Value, "L", data, TFSrc)
                End If
            Next
            If data.Contains("$NUM$") Then
                ModifyOutStr("$NUM$", CStr(Insp.Dimensions.Count), "R", data, TFSrc)
            End If
            If data.Contains("$OK$") Then
                ModifyOutStr("$OK$", CStr(Insp.Dimensions.Count - Insp.DimsOOT), "R", data, TFSrc)
            End If
            If data.Contains("$OOT$") Then
                ModifyOutStr("$OOT$", CStr(Insp.DimsOOT), "R", data, TFSrc)
            End If
            If data.Contains("$POOT$") Then
                ModifyOutStr("$POOT$", Format(100 * (Insp.DimsOOT / Insp.Dimensions.Count), "0"), "R", data, TFSrc)
            End If
            If data.Contains("$POK$") Then
                ModifyOutStr("$POK$", Format(100 * ((Insp.Dimensions.Count - Insp.DimsOOT) / Insp.Dimensions.Count), "0"), "R", data, TFSrc)
            End If
            If data <> "" Then
                Print(FL, data & vbCrLf)
            End If
        End If

        FileClose(FL)
        If DoOpenFile Then
            ' Notepad is started only after FileClose, so the file is complete when it opens.
            Shell("notepad """ & DstFile & """", AppWinStyle.MaximizedFocus)
        End If

        Return True

    End Function


    ''' <summary>
    ''' Posts the selected inspection as JSON to EndPoint. On success it returns the response text.
    ''' On any exception it shows a warning and returns an empty string.
    ''' </summary>
    Public Function WebAPI(ByVal InspIndex As Integer, EndPoint As String, ApiKey As String, ContentType As String) As String

        Dim response, json As String
        Dim headers As New Dictionary(Of String, String)

        json = JsonNet.Serialize(Me.Inspections(InspIndex), Nothing)


        ' The key is sent as the whole Authorization header value, with no scheme added.
        headers.Add("Authorization", ApiKey)
        Dim webReq = New RestClient(EndPoint, HttpVerb.POST, json, ContentType, headers)
        response = ""


        Try
            response = webReq.MakeRequest()
        Catch ex As Exception
            MessageBox.Show("Error sending report via Web API : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        Return response

    End Function

    ''' <summary>
    ''' Always serializes the first inspection, whatever is selected elsewhere.
    ''' </summary>
    Public Function JSonOUT() As String

        Dim json As String

        json = JsonNet.Serialize(Me.Inspections(0), Nothing)


        Return json

    End Function

    ''' <summary>
    ''' Replaces only the first occurrence of SearchFor in OutStr, so each call fills one tag.
    ''' AlignMode "L" or "R" picks the side, and any other value leaves OutStr unchanged.
    ''' PatternMode 0 keeps a fixed width of max(tag length, value length). Any other PatternMode
    ''' does a plain substitution.
    ''' </summary>
    Private Sub ModifyOutStr(ByVal SearchFor As String, ByVal InsertStr As String, ByVal AlignMode As String, ByRef OutStr As String, ByVal PatternMode As Integer)

        Dim PointerPos, PointerPosEnd As Integer
        Dim WorkLen, WorkLenD, WorkLenI As Integer
        Dim Part1, Part2 As String

        PointerPos = 0
        PointerPosEnd = 0

        ' A Nothing value leaves the tag in the text.
        If InsertStr Is Nothing Then
            Exit Sub
        End If

        'Verifico lunghezza della stringa di inserimento
        WorkLenD = SearchFor.Length
        WorkLenI = InsertStr.Length

        If OutStr.Contains(SearchFor) Then
            PointerPos = OutStr.IndexOf(SearchFor)
            PointerPosEnd = PointerPos + Len(SearchFor)
            ' WorkLen is the wider of tag and value. For "$NAME$" (6) and "AB" (2) it is 6, and
            ' for "ABCDEFGH" it is 8.
            If WorkLenD > WorkLenI Then
                WorkLen = WorkLenD
            Else
                WorkLen = WorkLenI
            End If
            If AlignMode = "L" Then
                If PointerPos = 0 Then
                    Part1 = ""
                Else
                    Part1 = OutStr.Substring(0, PointerPos)
                End If
                ' In fixed-width mode a value longer than the tag overwrites the characters after
                ' the tag. If the text ends first, Substring throws and the tail becomes empty.
                Try
                    If PatternMode = 0 Then
                        Part2 = OutStr.Substring(PointerPos + WorkLen)
                    Else
                        Part2 = OutStr.Substring(PointerPos + WorkLenD)
                    End If

                Catch ex As Exception
                    Part2 = ""
                End Try
                ' For example, "$NAME$|" with "AB" gives "AB    |", which keeps the original
                ' length.
                If PatternMode = 0 Then
                    OutStr = Part1 & InsertStr.PadRight(WorkLen) & Part2
                Else
                    OutStr = Part1 & InsertStr & Part2
                End If
            End If
            If AlignMode = "R" Then
                If PointerPos = 0 Then
                    Part1 = ""
                Else
                    If PatternMode = 0 Then
                        ' Right alignment takes its extra width from the characters before the
                        ' tag. With "$NOM$" and "12.345" the character just before the tag is
                        ' dropped, and the value ends where the tag ended. A value wider than the
                        ' tag and all before it keeps nothing before it, as at the line start.
                        Part1 = OutStr.Substring(0, Math.Max(0, PointerPosEnd - WorkLen))
                    Else
                        ' Here PointerPosEnd minus the tag length is the tag start, so this is a
                        ' plain substitution.
                        Part1 = OutStr.Substring(0, (PointerPosEnd - WorkLenD))
                    End If

                End If
                Part2 = OutStr.Substring(PointerPosEnd)
                If PatternMode = 0 Then
                    OutStr = Part1 & InsertStr.PadLeft(WorkLen) & Part2
                Else
                    OutStr = Part1 & InsertStr & Part2
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes a QDS-style file with one "$ELE" block per run of dimensions that share a name. Each
    ''' block is closed by "$END". Returns True once written, and file errors are not caught.
    ''' </summary>
    Public Function IOFM_QDS(ByVal InspIndex As Integer, DstFile As String) As Boolean

        Dim Insp As clsInspection
        Insp = mInspections(InspIndex)
        Dim FL As Long
        FL = FreeFile()
        FileOpen(FL, DstFile, OpenMode.Output)

        Dim header1, command1, header1_old As String
        header1 = ""
        command1 = ""
        header1_old = ""
        For Each [dim] As clsDimension In Insp.Dimensions

            ' An empty Name keeps the current block open. If the first dimension has no name, its
            ' rows are written before any "$ELE" line.
            If [dim].Name <> "" Then
                header1_old = [dim].Name
            End If
            ' A block starts whenever the name differs from the previous one, so a name that
            ' reappears later opens a second block. "$END" is written before every block except
            ' the first.
            If (header1_old <> header1) Then
                If Not header1 = "" Then
                    command1 = "$END"
                    Print(FL, command1 & vbCrLf)
                End If
                command1 = "$ELE (NAM =" & header1_old & ",TYP=EVA, FLD = ($S,$A,$B,$C,$D,$f,$v,$G,$Z,$K,$o))"
                Print(FL, command1 & vbCrLf)
                header1 = header1_old
            End If


            ' Fixed columns: the axis padded to 15 inside quotes, then nominal, upper tolerance,
            ' lower tolerance and measured value, each with 4 decimals and a decimal point
            ' whatever the culture, padded to 12. Padding never cuts longer values, so an axis over
            ' 15 characters shifts the row.
            Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
            command1 = "'" & [dim].Axis.PadRight(15) & "'," & [dim].Nom.ToString("0.0000", inv).PadLeft(12) & "," & [dim].UT.ToString("0.0000", inv).PadLeft(12) & "," & [dim].LT.ToString("0.0000", inv).PadLeft(12) & "," & [dim].Meas.ToString("0.0000", inv).PadLeft(12) & ",'                        ','                   ','S VN             ','                    ','                   ','                   '"

            Print(FL, command1 & vbCrLf)

        Next
        ' The last block is closed here. With no dimensions, the file holds only this "$END".
        command1 = "$END"
        Print(FL, command1 & vbCrLf)
        FileClose(FL)

        Return True
    End Function


    ''' <summary>
    ''' Fills Tables(0) with trace fields and Tables(1) with one row of strings per dimension. DS is
    ''' used without a Nothing check, so callers pass a DataSet. Returns False only when the
    ''' inspection lookup throws.
    ''' </summary>
    Public Function ToDataSet(Optional ByVal InspIndex As Integer = 0, Optional ByVal DS As DataSet = Nothing, Optional ByVal ViewDec As Integer = 3, Optional ByVal AnglesVisualization As Integer = 0) As Boolean

        Dim Insp As clsInspection
        Dim DT, DTDIms As DataTable
        Dim FNumCurr As Integer
        Dim CurrName, CurrName2, FormatStr As String

        Try
            Insp = mInspections(InspIndex)
        Catch ex As Exception
            Return False
        End Try

        ' An empty DataSet gets the two tables and their columns. The 15 dimension columns match
        ' the 15 entries of Items below.
        If DS.Tables.Count = 0 Then
            DT = DS.Tables.Add("Table1")
            DT.Columns.Add("Nome")
            DT.Columns.Add("Valore")
            DT.Columns.Add("Campo K")
            DTDIms = DS.Tables.Add("Table2")
            DTDIms.Columns.Add("Nr.")
            DTDIms.Columns.Add("ID")
            DTDIms.Columns.Add("Nome")
            DTDIms.Columns.Add("Asse")
            DTDIms.Columns.Add("Riferimento")
            DTDIms.Columns.Add("Nominale")
            DTDIms.Columns.Add("Tol.Sup.")
            DTDIms.Columns.Add("Tol.Inf.")
            DTDIms.Columns.Add("Misurato")
            DTDIms.Columns.Add("Deviazione")
            DTDIms.Columns.Add("OOT")
            DTDIms.Columns.Add("Graph")
            DTDIms.Columns.Add("TUS")
            DTDIms.Columns.Add("CRI")
            DTDIms.Columns.Add("Text1")
        Else
            ' An existing DataSet keeps its schema and only loses its rows, so its first two
            ' tables must already have these layouts.
            DS.Tables(0).Rows.Clear()
            DS.Tables(1).Rows.Clear()
        End If

        ' Tracce
        For Each Tf As clsTraceField In Insp.TraceFields
            DS.Tables(0).Rows.Add(Tf.Name, Tf.Value, Tf.KField)

        Next

        FNumCurr = 0
        CurrName = ""
        CurrName2 = ""
        FormatStr = "0." & New String("0", ViewDec)
        For Each Dim1 As clsDimension In Insp.Dimensions

            FNumCurr = FNumCurr + 1
            ' Only the first row of each run with the same name shows the name. The rows that
            ' follow leave it blank.
            If Not Dim1.Name = CurrName2 Then
                CurrName = Dim1.Name
                CurrName2 = CurrName
            Else
                CurrName = ""
            End If
            Dim R3 As DataRow = DS.Tables(1).NewRow()
            Dim Items(14) As String
            ' The row number is zero-padded to four digits, so 7 becomes "0007".
            Items(0) = Format(FNumCurr.ToString("0000"))
            Items(1) = Dim1.Name & "-" & Dim1.Axis
            Items(2) = CurrName
            Items(3) = Dim1.Axis
            Items(4) = Dim1.DimReference
            ' Angles are converted by ToDMS only when the dimension is an angle and
            ' AnglesVisualization is not 0. Otherwise every value uses FormatStr.
            If Dim1.IsAngle And AnglesVisualization <> 0 Then
                Items(5) = ToDMS(Dim1.Nom, AnglesVisualization)
                If Dim1.IsUTUsed Then
                    Items(6) = ToDMS(Dim1.UT, AnglesVisualization)
                Else
                    Items(6) = ""
                End If
                If Dim1.IsLTUsed Then
                    Items(7) = ToDMS(Dim1.LT, AnglesVisualization)
                Else
                    Items(7) = ""
                End If
                Items(8) = ToDMS(Dim1.Meas, AnglesVisualization)
                Items(9) = ToDMS(Dim1.Dev, AnglesVisualization)
            Else
                Items(5) = Format(Dim1.Nom, FormatStr)
                If Dim1.IsUTUsed Then
                    Items(6) = Format(Dim1.UT, FormatStr)
                Else
                    Items(6) = ""
                End If
                If Dim1.IsLTUsed Then
                    Items(7) = Format(Dim1.LT, FormatStr)
                Else
                    Items(7) = ""
                End If
                Items(8) = Format(Dim1.Meas, FormatStr)
                Items(9) = Format(Dim1.Dev, FormatStr)
            End If

            ' OOT and TolUsage always use FormatStr, even for angles.
            Items(10) = Format(Dim1.OOT, FormatStr)
            Items(11) = Dim1.GraphString
            Items(12) = Format(Dim1.TolUsage, FormatStr)
            Items(13) = CStr(Dim1.Criticity)
            Items(14) = Dim1.Text1
            R3.ItemArray = Items

            DS.Tables(1).Rows.Add(R3)

        Next

        Return True

    End Function

    ''' <summary>
    ''' Appends one piece row to Tables(0) and one row per dimension to Tables(1), linked by the
    ''' piece number. Returns False only when the inspection lookup throws.
    ''' </summary>
    Public Function ToSQLDataSet(ByVal InspIndex As Integer, ByVal DS As DataSet, ByVal ViewDec As Integer, ByVal TFNames As String) As Boolean

        Dim FNumCurr As Integer = 1
        Dim Insp As clsInspection
        Dim Dim1 As clsDimension
        Dim FNumActual As Integer
        Dim IsOK As Boolean
        Dim RowItems As String()
        Dim EndPieceCounter As Integer

        Try
            Insp = mInspections(InspIndex)
        Catch ex As Exception
            Return False
        End Try

        FNumActual = 0
        IsOK = True
        ' The piece is OK only if every dimension has an OOT of 0.
        For Each Dim1 In Insp.Dimensions
            FNumActual = FNumActual + 1
            If Dim1.OOT = 0 Then
            Else
                IsOK = False
            End If
        Next

        'Aggiorno il numero incrementale dei pezzi
        If DS.Tables(0).Rows.Count > 0 Then
            ' The piece number is the last row's first column plus 1, or 1 for an empty table.
            FNumCurr = DS.Tables(0).Rows(DS.Tables(0).Rows.Count - 1).Item(0) + 1
        End If

        ' Slot 0 holds the piece number, slot 1 the time and slot 2 the OK flag. From slot 3 on,
        ' the slots hold trace values. The values pass through strings and are converted back in
        ' Rows.Add, so the time loses its fractions of a second.
        ReDim RowItems(23)
        RowItems(0) = FNumCurr
        RowItems(1) = Now
        RowItems(2) = IsOK
        EndPieceCounter = 2
        ' One slot per trace field, from slot 3 on, is set to an empty string. Slots past the
        ' trace field count stay Nothing.
        For Each Tf As clsTraceField In Insp.TraceFields
            If EndPieceCounter > 22 Then
                Exit For
            End If
            EndPieceCounter = EndPieceCounter + 1
            RowItems(EndPieceCounter) = ""
        Next

        EndPieceCounter = 2
        ' TFNames lists trace field names separated by "|". The nth name fills slot n+2 with the
        ' value of the first trace field of that name, and a name with no match leaves its slot as
        ' it was.
        Dim Words As String() = TFNames.Split(Convert.ToChar("|"))
        Dim word As String
        For Each word In Words

            'Riempio le tracce come da elenco nei settings
            EndPieceCounter = EndPieceCounter + 1
            'Update last N Tf
            For Each Tf As clsTraceField In Insp.TraceFields
                If Tf.Name = word Then
                    RowItems(EndPieceCounter) = Tf.Value
                    Exit For
                End If
            Next

        Next

        ' Only slots 0 to 22 are stored, so at most 20 trace values reach the table.
        DS.Tables(0).Rows.Add(CInt(RowItems(0)), CDate(RowItems(1)), CBool(RowItems(2)), RowItems(3), RowItems(4), RowItems(5), RowItems(6), RowItems(7), RowItems(8), RowItems(9), RowItems(10), RowItems(11), RowItems(12), RowItems(13), RowItems(14), RowItems(15), RowItems(16), RowItems(17), RowItems(18), RowItems(19), RowItems(20), RowItems(21), RowItems(22))

        FNumActual = 0
        For Each Dim1 In Insp.Dimensions
            FNumActual = FNumActual + 1
            Dim IsNOK2 As Boolean
            ' The flag stored with each dimension is True when its OOT is 0.
            If Dim1.OOT = 0 Then
                IsNOK2 = True
            Else
                IsNOK2 = False
            End If
            ' The values are stored in the order name, axis, nominal, upper tolerance, lower
            ' tolerance, measured value, each formatted with ViewDec decimals.
            DS.Tables(1).Rows.Add(FNumActual, FNumCurr, Dim1.Name, Dim1.Axis, Format(Dim1.Nom, "0." & New String("0", ViewDec)), Format(Dim1.UT, "0." & New String("0", ViewDec)), Format(Dim1.LT, "0." & New String("0", ViewDec)), Format(Dim1.Meas, "0." & New String("0", ViewDec)), IsNOK2)
        Next

        Return True

    End Function

End Class
