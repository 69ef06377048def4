' Writes inspection results to two text export formats: a DFQ file of K-coded lines, and FLR files
' that are created or appended to. Both read the inspection list mInspections, using each
' inspection's trace fields and dimensions. CreateDFQ writes one inspection per file: a header
' from the trace fields, one block of K2 lines per dimension, then the measured values. CustomMode
' selects among five variants of that layout. ExportFLR writes either one inspection or every
' enabled one, each as a trace section and a dimension section, with each section closed by a
' $END$ line.
Imports System.IO, System.Text, System.Globalization, System.Threading
Imports System.Runtime.InteropServices
Imports Newtonsoft
Imports OfficeOpenXml
Imports OfficeOpenXml.Packaging

Partial Public Class clsInspections

    Dim TPNode As Integer
    Dim TPNodeRef As Integer

    ''' <summary>
    ''' Returns True once the file is written; exceptions from the dialog or file I/O pass up to the
    ''' caller. The method changes the inspection it reads: missing KFields become empty, zero
    ''' Decimals get the override, and in mode 4 some trace values are replaced.
    ''' </summary>
    Public Function CreateDFQ(ByVal InspIndex As Integer, ByVal Folder As String, ByVal FileName As String, ByVal DecimalsOverride As Integer, ByVal CustomMode As Integer, ByVal DateFormatSuffix As String) As Boolean
        ' CustomMode=
        ' 0 DEFAULT
        ' 1 WITH BONUS (K2115, K2117)
        ' 2 K2007
        ' 3 K2002=name+axis and CRIT K2005
        ' 4 ZALNERIA
        Dim lastText1 As String = ""
        Dim FullName As String
        If Not Folder.EndsWith("\") Then
            Folder = Folder & "\"
        End If
        ' The extension check ignores case, so "PART" and "PART.dfq" both become "PART" plus
        ' suffix plus ".dfq" after the four characters are cut on the next lines.
        If Not FileName.ToUpper.EndsWith(".DFQ") Then
            FileName = FileName & ".DFQ"
        End If

        ' SUFFIX
        Dim suffix As String = ""
        If DateFormatSuffix <> "" Then
            ' An empty or invalid date pattern leaves the suffix empty, so the file name then has
            ' no date part.
            Try
                suffix = Format(Now, DateFormatSuffix)
            Catch ex As Exception
                suffix = ""
            End Try
        End If
        FileName = Left(FileName, Len(FileName) - 4) & suffix & ".dfq"

        FullName = Folder & FileName

        Dim Insp As clsInspection = mInspections(InspIndex)

        ' The dialog is pre-filled from the K0014 trace. Its result is not checked, so K0016 and
        ' K1053 take the dialog's ODL text even when it is closed without OK.
        If CustomMode = 4 Then
            ' SERIALE
            Dim frm As New dlgZalneria
            For Each Trace As clsTraceField In Insp.TraceFields
                ' Empty KFields are set here so that the StartsWith checks in later loops do not
                ' fail on Nothing.
                If Trace.KField Is Nothing Then Trace.KField = ""
                If Trace.KField = "K0014" Then
                    frm.txtSeriale.Text = Trace.Value
                End If
            Next
            frm.TopMost = True
            If frm.ShowDialog() = DialogResult.OK Then

            End If

            For Each Trace As clsTraceField In Insp.TraceFields
                If Trace.KField Is Nothing Then Trace.KField = ""
                If Trace.KField = "K0016" Then
                    Trace.Value = frm.txtODL.Text
                End If
                If Trace.KField = "K1053" Then
                    Trace.Value = frm.txtODL.Text
                End If
            Next

        End If

        If My.Computer.FileSystem.DirectoryExists(Folder) = False Then My.Computer.FileSystem.CreateDirectory(Folder)
        Using wr As StreamWriter = New StreamWriter(FullName, False, Encoding.UTF8)
            wr.WriteLine("K0100 " & Insp.Dimensions.Count)

            For Each Trace As clsTraceField In Insp.TraceFields
                ' This loop runs before the K0, K2 and K8 loops below, which do not test for
                ' Nothing themselves.
                If Trace.KField Is Nothing Then Trace.KField = ""
                If Trace.KField.StartsWith("K1") Then
                    wr.WriteLine(Trace.KField & " " & Trace.Value)
                End If
            Next

            If CustomMode = 4 Then
                Dim dat As String = ""

                For Each Trace As clsTraceField In Insp.TraceFields
                    If Trace.KField.StartsWith("K0") Then
                        wr.WriteLine(Trace.KField & "/0 " & Trace.Value)
                    End If
                Next

            End If

            Dim i As Integer = 0
            For Each Dim1 As clsDimension In Insp.Dimensions

                i = i + 1
                ' The override is written back into the dimension, so later exports of the same
                ' object see the new value. Nominal and limits below are always formatted with
                ' DecimalsOverride, not with Dim1.Decimals.
                If Dim1.Decimals = 0 Then
                    Dim1.Decimals = DecimalsOverride
                End If
                ' Modes 0, 1, 2 and 4 write the dimension reference as K2002. Mode 3 writes Name
                ' followed by Axis instead, for example "D12" and "X" give "D12X".
                If CustomMode = 0 Or CustomMode = 1 Or CustomMode = 2 Or CustomMode = 4 Then
                    wr.WriteLine("K2001/" & i & " " & Dim1.FeatureName)
                    wr.WriteLine("K2002/" & i & " " & Dim1.DimReference)
                End If
                If CustomMode = 3 Then
                    wr.WriteLine("K2001/" & i & " " & Dim1.FeatureName)
                    wr.WriteLine("K2002/" & i & " " & Dim1.Name & Dim1.Axis)
                End If

                If Dim1.Abbreviation <> "" Then
                    wr.WriteLine("K2003/" & i & " " & Dim1.Abbreviation)
                End If
                wr.WriteLine("K2004/" & i & " 0")
                'KO2005/1 = 1
                If CustomMode = 0 Or CustomMode = 1 Or CustomMode = 3 Or CustomMode = 4 Then
                    wr.WriteLine("K2005/" & i & " " & Dim1.Criticity)
                End If
                'KO2007/1 = EQS
                If CustomMode = 2 Then
                    wr.WriteLine("K2007/" & i & " " & Dim1.Criticity)
                End If
                wr.WriteLine("K2009/" & i & " " & Dim1.K2009)
                wr.WriteLine("K2022/" & i & " " & Dim1.Decimals)
                wr.WriteLine("K2101/" & i & " " & Double2String(Dim1.Nom, DecimalsOverride, False))
                ' K2 trace fields are repeated for every dimension with that dimension's index,
                ' except the keys this loop already writes itself.
                For Each Trace As clsTraceField In Insp.TraceFields
                    If Trace.KField.StartsWith("K2") Then
                        If Trace.KField <> "K2001" And Trace.KField <> "K2002" And Trace.KField <> "K2004" And Trace.KField <> "K2005" And Trace.KField <> "K2009" And Trace.KField <> "K2022" And Trace.KField <> "K2101" Then
                            wr.WriteLine(Trace.KField & "/" & i & " " & Trace.Value)
                        End If
                    End If
                Next

                ' A dimension with both TPNode and TPNodeRef set gets no limits, tolerances, bonus
                ' or K2120/K2121 lines, only its node references further down.
                If Dim1.TPNode > 0 And Dim1.TPNodeRef > 0 Then
                Else
                    If Dim1.IsLTUsed Then
                        wr.WriteLine("K2110/" & i & " " & Double2String(Dim1.LSL, DecimalsOverride, False))
                    End If
                    If Dim1.IsUTUsed Then
                        wr.WriteLine("K2111/" & i & " " & Double2String(Dim1.USL, DecimalsOverride, False))
                    End If
                    If Dim1.IsLTUsed Then
                        wr.WriteLine("K2112/" & i & " " & Double2String(Dim1.LT, DecimalsOverride, False))
                    End If
                    If Dim1.IsUTUsed Then
                        wr.WriteLine("K2113/" & i & " " & Double2String(Dim1.UT, DecimalsOverride, False))
                    End If
                    If CustomMode = 1 Then
                        If Dim1.IsUTUsed Then
                            ' K2115 is the upper tolerance minus the bonus, for example UT 0.10
                            ' and Bonus 0.03 give 0.07.
                            wr.WriteLine("K2115/" & i & " " & Double2String(Dim1.UT - Dim1.Bonus, DecimalsOverride, False))
                        End If
                        If Dim1.Bonus > 0 Then
                            wr.WriteLine("K2117/" & i & " " & Double2String(Dim1.Bonus, DecimalsOverride, False))
                        End If
                    End If
                    ' K2120/K2121 are written only when both limits are used. A unilateral
                    ' dimension gets K2120 value 2, otherwise 1.
                    If Dim1.IsUTUsed = False Or Dim1.IsLTUsed = False Then
                    Else
                        If Dim1.IsUnilateral Then
                            wr.WriteLine("K2120/" & i & " 2")
                            wr.WriteLine("K2121/" & i & " 1")
                        Else
                            wr.WriteLine("K2120/" & i & " 1")
                            wr.WriteLine("K2121/" & i & " 1")
                        End If
                    End If
                End If
                ' An empty unit is written as mm.
                If Dim1.Unit = "" Then
                    wr.WriteLine("K2142/" & i & " mm")
                Else
                    wr.WriteLine("K2142/" & i & " " & Dim1.Unit)
                End If

                wr.WriteLine("K2404/" & i & " " & "0.0001")

                ' K2030 is written only for a node with no reference. K2031 is written whenever a
                ' reference is set.
                If Dim1.TPNode > 0 And Dim1.TPNodeRef = 0 Then
                    wr.WriteLine("K2030/" & i & " " & Dim1.TPNode)
                End If

                If Dim1.TPNodeRef > 0 Then
                    wr.WriteLine("K2031/" & i & " " & Dim1.TPNodeRef)
                End If

                ' K2900 is written only when the text differs from the last one written. Texts
                ' "A", "A", "" and "B" give lines for dimensions 1 and 4 only.
                If Dim1.Text1 <> "" Then
                    If Dim1.Text1 <> lastText1 Then
                        wr.WriteLine("K2900/" & i & " " & Dim1.Text1)
                        lastText1 = Dim1.Text1
                    End If
                End If
            Next

            For Each Trace As clsTraceField In Insp.TraceFields
                If Trace.KField.StartsWith("K8") Then
                    wr.WriteLine(Trace.KField & "/0 " & Trace.Value)
                End If
            Next

            i = 0
            ' In modes 0 to 3, each dimension gets three value lines: measurement at 10 decimals,
            ' K0002 0, and the inspection date. The K0 trace fields follow as /0 lines. Mode 4
            ' wrote its K0 fields before the dimensions and uses the single-line form below.
            If CustomMode = 0 Or CustomMode = 1 Or CustomMode = 2 Or CustomMode = 3 Then
                For Each Dim1 As clsDimension In Insp.Dimensions
                    i = i + 1
                    wr.WriteLine("K0001/" & i & " " & Double2String(Dim1.Meas, 10, False))
                    wr.WriteLine("K0002/" & i & " 0")
                    wr.WriteLine("K0004/" & i & " " & Format(Insp.InspDate, "dd.MM.yyyy/HH:mm:ss"))
                Next
                For Each Trace As clsTraceField In Insp.TraceFields
                    If Trace.KField.StartsWith("K0") Then
                        wr.WriteLine(Trace.KField & "/0 " & Trace.Value)
                    End If
                Next
            End If

            If CustomMode = 4 Then

                Dim dat As String = ""
                ' All measurements go on one line: each dimension's value, "0" and date are joined
                ' by ChrW(20), and the dimensions are separated by ChrW(15).
                For Each Dim1 As clsDimension In Insp.Dimensions
                    i = i + 1
                    If dat <> "" Then
                        dat = dat & ChrW(15)
                    End If
                    dat = dat & Double2String(Dim1.Meas, 10, False) & ChrW(20) & "0" & ChrW(20) & Format(Insp.InspDate, "dd.MM.yyyy/HH:mm:ss")
                Next
                wr.WriteLine(dat)

            End If

        End Using

        Return True
    End Function

    ''' <summary>
    ''' Returns False only when a file dialog is cancelled, and otherwise True; I/O errors pass up
    ''' to the caller.
    ''' </summary>
    Public Function ExportFLR(ByVal inspIndex As Integer, ByVal DstPath As String, ByVal DstName As String) As Boolean
        Dim filePath As String = ""
        ' A name without a path is placed in the application folder. With neither given, the user
        ' picks the file.
        If DstPath = "" And DstName <> "" Then
            DstPath = My.Application.Info.DirectoryPath
        End If
        If DstPath = "" And DstName = "" Then
            Dim dlg As New SaveFileDialog
            dlg.Filter = "File FLR|*.flr"
            If dlg.ShowDialog = DialogResult.OK Then
                DstName = Path.GetFileName(dlg.FileName)
                DstPath = Path.GetDirectoryName(dlg.FileName)
            Else
                Return False
            End If
        End If

        If Not DstPath.EndsWith("\") Then
            DstPath = DstPath & "\"
        End If
        filePath = DstPath & DstName
        If filePath = "" Then
            Dim saveDlg As New SaveFileDialog
            saveDlg.Filter = "FLR files *.flr|*.flr"

            Try
                saveDlg.InitialDirectory = My.Computer.FileSystem.GetParentPath(My.Settings.FLRELastDst)
            Catch ex As Exception

            End Try


            saveDlg.OverwritePrompt = False
            If saveDlg.ShowDialog = DialogResult.Cancel Then Return False
            filePath = saveDlg.FileName
            My.Settings.FLRELastDst = filePath
        End If

        ' With index 0 and name AUTO, the file is named after the last trace value ending in .PRG,
        ' so "PROG\PART1.PRG" gives "PART1.flr" in the destination folder.
        If inspIndex = 0 And DstName.ToUpper = "AUTO" Then
            Dim ins As clsInspection = mInspections(0)
            For Each trc As clsTraceField In ins.TraceFields
                If trc.Value.ToUpper.EndsWith(".PRG") Then
                    Dim nome As String = Path.GetFileName(trc.Value)
                    filePath = DstPath & "\" & nome.Substring(0, nome.Length - 4) & ".flr"
                End If
            Next
            If filePath = DstName & "\AUTO" Then
                MsgBox("Impossible to assign automatic name for FLR!", vbCritical)
                filePath = ""
            End If
        End If

        Dim fileNumber As Long
        ' EXPORTING FLR FILES
        fileNumber = FreeFile()
        ' The parent folder is created if needed, because FileOpen does not create it.
        If My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.GetParentPath(filePath)) = False Then
            Directory.CreateDirectory(My.Computer.FileSystem.GetParentPath(filePath))
        End If

        ' An existing file is appended to, so repeated exports pile up in one file rather than
        ' replacing it.
        If My.Computer.FileSystem.FileExists(filePath) Then
            ' VERIFICO SE ESISTE GIA', se si faccio APPEND
            FileOpen(fileNumber, filePath, OpenMode.Append)
        Else
            FileOpen(fileNumber, filePath, OpenMode.Output)
        End If

        ' Riporto tutti i traces in alto
        Dim iRif As Integer = -1
        ' An index of 0 or more exports only that inspection, whatever its Enabled flag. Any
        ' negative index exports every enabled inspection in list order.
        For Each Insp As clsInspection In mInspections
            iRif = iRif + 1
            If inspIndex > -1 Then
                If iRif <> inspIndex Then Continue For
            Else
                If Insp.Enabled = False Then Continue For
            End If


            ' PREPARING TRACES
            Dim i15 As Integer = 0

            ' Up to 20 traces other than DATE, TIME and TIMESTAMP are numbered C1 to C20 in order,
            ' and any beyond the twentieth are dropped.
            For Each trc As clsTraceField In Insp.TraceFields
                If i15 < 20 And (trc.Name.ToUpper <> "DATE" And trc.Name.ToUpper <> "TIME" And trc.Name.ToUpper <> "TIMESTAMP") Then
                    i15 = i15 + 1
                    Print(fileNumber, "C" & i15.ToString & "=" & trc.Value & vbCrLf)
                End If
            Next
            Dim exist As Boolean = False
            ' C21, C22 and C23 come from the DATE, TIME and TIMESTAMP traces. When a trace is
            ' absent, the current time is used, and when several match, each is printed.
            For Each trc As clsTraceField In Insp.TraceFields
                If trc.Name.ToUpper = "DATE" Then
                    Print(fileNumber, "C21=" & trc.Value & vbCrLf)
                    exist = True
                End If
            Next
            If exist = False Then Print(fileNumber, "C21=" & Now.ToString("dd-MM-yyyy" & vbCrLf))
            exist = False
            For Each trc As clsTraceField In Insp.TraceFields
                If trc.Name.ToUpper = "TIME" Then
                    Print(fileNumber, "C22=" & trc.Value & vbCrLf)
                    exist = True
                End If
            Next
            If exist = False Then Print(fileNumber, "C22=" & Now.ToString("HH:mm:ss" & vbCrLf))

            exist = False
            For Each trc As clsTraceField In Insp.TraceFields
                If trc.Name.ToUpper = "TIMESTAMP" Then
                    Print(fileNumber, "C23=" & trc.Value & vbCrLf)
                    exist = True
                End If
            Next
            If exist = False Then Print(fileNumber, "C23=" & Now.ToString("dd-MM-yyyy HH:mm:ss" & vbCrLf))

            ' INTESTAZIONE
            Print(fileNumber, "$END$" & vbCrLf)


            Dim dim1 As clsDimension
            Dim lastText1 As String = ""
            Dim datData As String = ""
            Dim dat0 As String = ""
            Dim dat1 As String = ""
            For Each dim1 In Insp.Dimensions


                ' A dimension with no text inherits the previous one. Header lines are printed
                ' only when the inherited text changes.
                If dim1.Text1 <> "" Then
                    lastText1 = dim1.Text1
                End If
                If lastText1 <> datData Then
                    datData = lastText1

                    ' Each "%20%" starts a new header line, so "Op 10%20%Lathe" prints "$Op 10"
                    ' and "$Lathe".
                    Dim data As String = datData.Replace("%20%", Chr(4))
                    Dim sp = data.Split(Chr(4))
                    Dim s As String = ""
                    For Each s In sp
                        Print(fileNumber, "$" & s & vbCrLf)
                    Next
                End If

                ' Numbers are written with a decimal point whatever the culture, as the commas
                ' separate the fields.
                Dim inv As CultureInfo = CultureInfo.InvariantCulture
                ' Each dimension line has ten leading spaces, then name, a fixed 0, axis, nominal,
                ' upper tolerance, lower tolerance, measurement, node and node reference.
                Print(fileNumber, "          ," & dim1.Name & ",0," & dim1.Axis & "," & dim1.Nom.ToString(inv) & "," & dim1.UT.ToString(inv) & "," & dim1.LT.ToString(inv) & "," & dim1.Meas.ToString(inv) & "," & dim1.TPNode & "," & dim1.TPNodeRef & vbCrLf)
            Next
            ' A second $END$ closes this inspection's dimension section before the next inspection
            ' begins.
            Print(fileNumber, "$END$" & vbCrLf)
1857:
        Next


        ' End of file
        FileClose(fileNumber)

        System.Diagnostics.Debug.Print("Created...." + Format(Now, "mm:ss:nn"))

        Return True

    End Function

End Class
