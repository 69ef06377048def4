' Reads the active part program through the late-bound PCDLRN automation object and turns its
' trace values and dimension results into rows of a semicolon-separated text file. PCDScriptMain
' is the only method: it resets shared counters and arrays, walks the marked commands in order,
' and picks a branch by each command's numeric type and, for some types, by the toggle read into
' CnID. Each dimension row is handed to AddDim; IncrementTPNodes supplies the TPNode/TPNodeRef
' pair for some of those rows. IsFreeSTMode, DimComment and iSelUsed carry over from one command
' to the next, so the order of commands in the program changes the output. After the loop a
' trace-field section and then a dimension section are written to Tempfn.
Imports System.Threading.Thread

Partial Public Class clsInspections

    ''' <summary>
    ''' Flag parameters: MakeInvisible hides the application while commands are read. WithNodes adds
    ''' the two node columns to each printed row. RefPatternMode picks the label style for datum
    ''' references: with 0, "CIR1" and refs A and B become "CIR1-A-B"; with 1 they become "CIR1 (A -
    ''' B)". SplitTPAndSize only affects the size rows of slot commands with CnID 2. Tempfn is the
    ''' file that gets overwritten with the result. The class-level arrays and counters this method
    ''' fills must not be touched elsewhere while it runs.
    ''' </summary>
    Public Sub PCDScriptMain(MakeInvisible As Boolean, WithNodes As Boolean, RefPatternMode As Integer, Tempfn As String, SplitTPAndSize As Integer)
        Dim OutputSizeStyleDF As Boolean = True
        ' DimCount is the row counter for the Dim* arrays. The output loop at the end prints rows
        ' 1 to DimCount, so it has to start at zero for each run.
        DimCount = 0
        Dim CurrFN As String
        Dim i As Integer
        ' TFCount is local and starts at zero, so the trace-field arrays are written from slot 1
        ' up and only those slots are printed.
        Dim TFCount As Integer = 0
        Dim IsFreeSTMode As Boolean = False
        Dim Point As Boolean
        Dim Size As Boolean
        Dim CurTPNode As Integer
        Dim CurTPNodeRef As Integer
        Dim Bonus As Double
        Dim DimCmdType As Integer
        Dim CmdID As String
        Dim DimSuccess As Boolean
        Dim SignConvention As Integer
        Dim TempPlus, TempMinus As Double
        Dim DimPrefix As String
        Dim DimSuffix As String
        Dim OutputMode As Integer
        Dim FF As Long
        Dim Count As Integer
        Dim Temp As String
        Dim M As Integer
        Dim n1, l1, p1, r1 As Integer
        Dim CnID As Integer
        Dim L, S, S1, Criticity, RefText As String
        Dim DimNom, DimPlus, DimBonus, DimMinus, DimXNom, DimXMim As Double
        Dim GDT As Integer
        Dim m1 As Integer
        Dim OutputRefValue, OutputComment As Boolean
        Dim VAL1, FromRef, RefCount, RefCount1, CompCount, TPCount, MinTPCount, Count1 As Integer

        ' Resets bonus slots 1 to 10000 to "0" before any row is added. Any slot this run leaves
        ' unset then prints as 0, not as a value left over from an earlier call. Runs with more
        ' than 10000 rows are not covered by this reset.
        For i = 1 To 10000
            DimBonuses(i) = "0"
        Next i

        CurrFN = "C:\Hexagon\FlexReport2\FlexReport2.txt"

        ' The log gets one entry here with True as the last argument, then one entry with False
        ' for each command ID that is processed below.
        WriteLog("C:\hexagon\flexreport2\pcdimp.txt", "begin", True)

        ' The object is created late-bound through CreateObject, so every member used on App, Prg,
        ' Cmds, Cmd and DCmd is resolved at run time. A misspelled member fails only when that
        ' line runs. The major version read here later decides which text field supplies
        ' trace-field messages.
        App = CreateObject("PCDLRN.Application")
        PCDMajorVersion = App.MajorVersion
        PCDMinorVersion = App.MinorVersion

        Prg = App.ActivePartProgram
        Cmds = Prg.Commands
        ' SignConvention is 1 when the program setting shows minus tolerances as negative, and -1
        ' otherwise. Multiplying a stored minus value by it gives one sign for AddDim either way.
        ' For example, a stored value of 0.05 becomes -0.05 when the setting is off.
        If Prg.PartProgramSettings.MinusTolerancesShowNegative Then
            SignConvention = 1
        Else
            SignConvention = -1
        End If

        ' The window is toggled hidden, shown and hidden with 100 ms pauses (Sleep comes from the
        ' imported Thread type), so it ends hidden. It is shown again only at the very end of the
        ' method; an exception in between leaves it hidden.
        If MakeInvisible = True Then
            App.visible = False
            Sleep(100)
            App.visible = True
            Sleep(100)
            App.visible = False
            Sleep(100)
        End If

        ' The first three trace fields always take slots 1, 2 and 3 in this order: part name,
        ' serial number and revision number. Commands found later are appended after them.
        TFCount += 1
        TFName(TFCount) = "K1002"
        TFMessage(TFCount) = "PartName"
        TFValue(TFCount) = Prg.PartName

        TFCount += 1
        TFName(TFCount) = "K1001"
        TFMessage(TFCount) = "SerialNumber"
        TFValue(TFCount) = Prg.SerialNumber

        TFCount += 1
        TFName(TFCount) = "K1004"
        TFMessage(TFCount) = "RevisionNumber"
        TFValue(TFCount) = Prg.RevisionNumber

        ' DimComment collects comment text for the rows that follow. Starting with
        ' LastWasDimension True means the first qualifying comment command clears any text before
        ' adding its own.
        DimCount = 0
        DimComment = ""
        LastWasDimension = True

        ' Cmds is walked by 1-based index in program order. Flags and comments picked up from one
        ' command apply to every later command until something resets them.
        For Count = 1 To Cmds.count

            Cmd = Cmds.item(Count)
            ' Unmarked commands are skipped entirely, so they neither add rows nor change
            ' IsFreeSTMode or DimComment.
            If Cmd.Marked = False Then
                Continue For
            End If
            ' Point and Size are cleared for each command because only the dimension branch below
            ' sets them, and they decide whether IncrementTPNodes is called.
            Point = False
            Size = False
            DimCmdType = Cmd.Type

            ' A type-191 command named K2005 does not become a trace field; its value text is
            ' passed through SeparateStrings into iSelSca. Every other type-191 command appends
            ' one trace field built from text 257 (name) and text 258 (value).
            If DimCmdType = 191 Then
                If Cmd.GetText(257, 0) = "K2005" Then
                    iSelSca = SeparateStrings(Cmd.GetText(258, 0))
                Else
                    TFCount += 1
                    ' From major version 14 on, the message comes from text 1072; on older
                    ' versions the name text is reused as the message, so both columns hold the
                    ' same string.
                    If PCDMajorVersion >= 14 Then
                        TFName(TFCount) = Cmd.GetText(257, 0)
                        TFMessage(TFCount) = Cmd.GetText(1072, 0)
                        TFValue(TFCount) = Cmd.GetText(258, 0)
                    Else
                        TFName(TFCount) = Cmd.GetText(257, 0)
                        TFMessage(TFCount) = Cmd.GetText(257, 0)
                        TFValue(TFCount) = Cmd.GetText(258, 0)
                    End If
                End If
            End If

            ' A type-180 command first clears IsFreeSTMode and sets it again if any of toggle 182
            ' entries 1 to 7 equals 4. The flag then holds for every later command until the next
            ' type-180 command, and it decides whether the extra -MAX and -MIN rows are written.
            If DimCmdType = 180 Then
                IsFreeSTMode = False
                If Cmd.GetToggleValue(182, 1) = 4 Then IsFreeSTMode = True
                If Cmd.GetToggleValue(182, 2) = 4 Then IsFreeSTMode = True
                If Cmd.GetToggleValue(182, 3) = 4 Then IsFreeSTMode = True
                If Cmd.GetToggleValue(182, 4) = 4 Then IsFreeSTMode = True
                If Cmd.GetToggleValue(182, 5) = 4 Then IsFreeSTMode = True
                If Cmd.GetToggleValue(182, 6) = 4 Then IsFreeSTMode = True
                If Cmd.GetToggleValue(182, 7) = 4 Then IsFreeSTMode = True

            End If

            ' A type-176 command marks the next qualifying comment command as the start of a new
            ' comment, so that one replaces DimComment instead of appending to it.
            If DimCmdType = 176 Then
                LastWasDimension = True
            End If

            ' Only type-170 commands with toggle 190 equal to 2 feed DimComment. Back-to-back
            ' commands of this kind keep appending, because LastWasDimension is set True again
            ' only by a type-176 command, not by the dimension branches.
            If DimCmdType = 170 Then
                If Cmd.GetToggleValue(190, 0) = 2 Then
                    If LastWasDimension = True Then DimComment = ""
                    ' Reads up to 20 text lines from field 189 of the command; each one is tested
                    ' on its own.
                    For M = 1 To 20
                        Temp = Cmd.GetText(189, M)
                        ' A line longer than three characters that starts with "~~" loses its
                        ' first three characters. For example, "~~ Hole" (7 characters) becomes
                        ' Right(…, 4) = "Hole". Shorter lines are kept as they are.
                        If Len(Temp) > 3 Then
                            If Left(Temp, 2) = "~~" Then
                                Temp = Right(Temp, Len(Temp) - 3)
                            End If
                        End If
                        ' Lines rejected by IsCommentValid are dropped. Accepted lines are joined
                        ' with the literal "%20%", so "A" then "B" gives "A%20%B". The joined text
                        ' goes unchanged into the comment argument of every AddDim call that
                        ' follows.
                        If IsCommentValid(Temp) Then
                            If DimComment = "" Then
                                DimComment = Temp
                            Else
                                DimComment &= "%20%" + Temp
                            End If
                        End If

                    Next M
                    LastWasDimension = False
                End If
            End If

            ' Dimension commands of types 1300, 1302 and 1303 are excluded here. Types 1302 and
            ' 1303 are handled by the slots branch further down, so they are not processed twice.
            If Cmd.IsDimension = True And Cmd.Type <> 1300 And Cmd.Type <> 1303 And Cmd.Type <> 1302 Then

                ' Types 1209 (Point) and 1202 to 1204 (Size) are the only ones that get node
                ' numbers and a bonus in this branch; all other dimension types get node 0 and no
                ' bonus.
                If DimCmdType = 1209 Then Point = True
                If DimCmdType = 1202 Then Size = True
                If DimCmdType = 1203 Then Size = True
                If DimCmdType = 1204 Then Size = True

                CmdID = Cmd.ID
                WriteLog("C:\hexagon\flexreport2\pcdimp.txt", CmdID, False)
                ' DCmd supplies the axis letter, output mode, nominal, measured, plus, minus,
                ' bonus, max and min used by every row of this branch.
                DCmd = Cmd.DimensionCommand

                ' When AxisLetter is empty, only the name parts and output mode are set and no row
                ' is added for this command in this branch.
                If DCmd.AxisLetter = "" Then
                    DimPrefix = CmdID
                    DimSuffix = Cmd.GetText(3, 0)
                    OutputMode = DCmd.OutputMode + 1
                Else
                    If Cmd.ID <> "" Then
                        DimPrefix = CmdID
                        DimSuffix = ""
                        ' The suffix joins texts 3,1 and 3,2 with trailing spaces, and the last
                        ' space is cut off afterwards. For example, "PNT1" and "PNT2" give "PNT1
                        ' PNT2 ", which becomes "PNT1 PNT2". A single "A " becomes "A", and an
                        ' empty suffix stays empty.
                        If Cmd.GetText(3, 1) <> "" Then DimSuffix &= Cmd.GetText(3, 1) & " "
                        If Cmd.GetText(3, 2) <> "" Then DimSuffix &= Cmd.GetText(3, 2) & " "
                        If Len(DimSuffix) > 1 Then DimSuffix = Left(DimSuffix, Len(DimSuffix) - 1)
                        OutputMode = DCmd.OutputMode + 1
                    End If
                    ' Type 1107 is recoded from text 3,3 to 11071, 11072 or 11073 when that text
                    ' starts or ends with X, Y or Z. The checks run in X, Y, Z order and the last
                    ' match wins, so "XZ" gives 11073. With no match it stays 1107.
                    If DimCmdType = 1107 Then
                        Temp = Cmd.GetText(3, 3)
                        If Temp.EndsWith("X") Or Temp.StartsWith("X") Then DimCmdType = 11071
                        If Temp.EndsWith("Y") Or Temp.StartsWith("Y") Then DimCmdType = 11072
                        If Temp.EndsWith("Z") Or Temp.StartsWith("Z") Then DimCmdType = 11073
                    End If
                    ' The output mode read here is DCmd.OutputMode plus one, so raw values 0 to 3
                    ' pass as 1 to 4. Any other value adds no row for the command.
                    If OutputMode = 1 Or OutputMode = 2 Or OutputMode = 3 Or OutputMode = 4 Then

                        Bonus = 0
                        ' Axis letters D1 and D2 are skipped and produce no row.
                        If DCmd.AxisLetter <> "D1" And DCmd.AxisLetter <> "D2" Then
                            ' For non-point, non-size dimensions the node pair is set to 0 and the
                            ' shared TPNodeRef is cleared as well. For point and size types,
                            ' IncrementTPNodes runs first because it updates the shared TPNode and
                            ' TPNodeRef that are copied right after it.
                            If Point = False And Size = False Then
                                CurTPNode = 0
                                CurTPNodeRef = 0
                                TPNodeRef = 0
                            Else
                                DimSuccess = IncrementTPNodes(DimPrefix, Point, Size)
                                CurTPNode = TPNode
                                CurTPNodeRef = TPNodeRef
                                Bonus = DCmd.Bonus
                            End If
                            ' The lower limit is normally the negated stored minus. Types 405 to
                            ' 408 use SignConvention instead. For example, with a minus of 0.02
                            ' the generic path gives -0.02, while types 405 to 408 give 0.02 when
                            ' negatives are shown and -0.02 when they are not.
                            TempMinus = -DCmd.Minus
                            If DimCmdType = 405 Or DimCmdType = 406 Or DimCmdType = 407 Or DimCmdType = 408 Then TempMinus = DCmd.Minus * SignConvention
                            TempPlus = DCmd.Plus
                            ' AddDim arguments by position: prefix, suffix, axis label, type,
                            ' nominal, measured, upper limit, bonus, lower limit, a CnID slot ("0"
                            ' here), criticity, comment, output mode and node pair. The bonus is
                            ' added into the upper limit. For example, plus 0.1 with bonus 0.05
                            ' gives an upper limit of 0.15 and a bonus of 0.05.
                            DimSuccess = AddDim(DimPrefix, DimSuffix, DCmd.AxisLetter, DimCmdType, DCmd.Nominal, DCmd.Measured, DCmd.Plus + Bonus, Bonus, TempMinus, "0", AssignCriticity(), DimComment, OutputMode, CurTPNode, CurTPNodeRef)

                            ' In free-ST mode, axes D and R and types 1105, 1106, 1107 and 1118
                            ' get two more rows labelled -MAX and -MIN. Because of the recode
                            ' above, 1107 matches here only when text 3,3 had no X, Y or Z at its
                            ' start or end.
                            If IsFreeSTMode And (DCmd.AxisLetter = "D" Or DCmd.AxisLetter = "R" Or DimCmdType = 1106 Or DimCmdType = 1107 Or DimCmdType = 1105 Or DimCmdType = 1118) Then
                                If DimCmdType = 1105 Or DimCmdType = 1118 Then
                                    ' For types 1105 and 1118, toggle 174 equal to 1 halves the
                                    ' plus and makes the minus its exact negative. For example, a
                                    ' plus of 0.2 gives +0.1 and -0.1. This halving affects only
                                    ' the -MAX and -MIN rows, because the main row was added
                                    ' already.
                                    If Cmd.GetToggleValue(174, 0) = 1 Then
                                        TempPlus /= 2
                                        TempMinus = -TempPlus
                                    End If
                                End If
                                ' These rows report DCmd.Max and DCmd.Min in the measured slot,
                                ' and use TempPlus (possibly halved) plus the bonus as upper
                                ' limit, instead of DCmd.Plus.
                                DimSuccess = AddDim(DimPrefix, DimSuffix, DCmd.AxisLetter & "-MAX", DimCmdType, DCmd.Nominal, DCmd.Max, TempPlus + Bonus, Bonus, TempMinus, "0", AssignCriticity(), DimComment, OutputMode, CurTPNode, CurTPNodeRef)
                                DimSuccess = AddDim(DimPrefix, DimSuffix, DCmd.AxisLetter & "-MIN", DimCmdType, DCmd.Nominal, DCmd.Min, TempPlus + Bonus, Bonus, TempMinus, "0", AssignCriticity(), DimComment, OutputMode, CurTPNode, CurTPNodeRef)
                            End If

                        End If

                    End If
                End If

            End If

            ' Center-distance commands take their values from text and field numbers of the
            ' command rather than from DCmd tolerances. Each command writes two rows, an upper one
            ' and a lower one.
            If DimCmdType = 1320 Or DimCmdType = 1321 Then   'center distance

                CmdID = Cmd.ID
                WriteLog("C:\hexagon\flexreport2\pcdimp.txt", CmdID, False)
                DimPrefix = CmdID
                DimSuffix = ""
                If Cmd.GetText(3, 1) <> "" Then DimSuffix &= Cmd.GetText(3, 1) & " "
                If Cmd.GetText(3, 2) <> "" Then DimSuffix &= Cmd.GetText(3, 2) & " "
                ' Same suffix assembly as the dimension branch: the trailing space is removed
                ' once, if there is one.
                If Len(DimSuffix) > 1 Then DimSuffix = Left(DimSuffix, Len(DimSuffix) - 1)
                DCmd = Cmd.DimensionCommand
                ' The output mode is shifted by one here as well, and only 1 to 4 produce rows.
                OutputMode = DCmd.OutputMode + 1
                If OutputMode = 1 Or OutputMode = 2 Or OutputMode = 3 Or OutputMode = 4 Then

                    ' The nominal arrives as text and is converted implicitly to Double on
                    ' assignment. Fields 1049 and 1050 fill the measured slot of the upper and
                    ' lower rows respectively.
                    DimNom = Cmd.GetText(166, 0)
                    DimPlus = Cmd.GetFieldValue(1049, 0)
                    DimMinus = Cmd.GetFieldValue(1050, 0)

                    ' Toggle 58 picks where the tolerance pair comes from: index 0 for value 1,
                    ' index 1 for values 2 and 3. Value 3 sets DimXMim to 0. The text read from
                    ' field 1044 is multiplied by SignConvention, which also converts it to a
                    ' number.
                    GDT = Cmd.GetToggleValue(58, 0)
                    If GDT = 1 Then
                        DimXNom = Cmd.GetText(1043, 0)
                        DimXMim = Cmd.GetText(1044, 0) * SignConvention
                    End If
                    If GDT = 2 Then
                        DimXNom = Cmd.GetText(1043, 1)
                        DimXMim = Cmd.GetText(1044, 1) * SignConvention
                    End If
                    If GDT = 3 Then
                        DimXNom = Cmd.GetText(1043, 1)
                        DimXMim = 0
                    End If

                    ' The upper row label starts as "SizeU" and appends each of texts 1045,1 and
                    ' 1045,2 that contains no underscore (InStr below 1 means not found). For
                    ' example, "A" and "B" give "SizeU_A_B", and a text such as "A_1" is left out.
                    Temp = "SizeU"
                    If InStr(1, Cmd.GetText(1045, 1), "_", CompareMethod.Text) < 1 Then Temp &= "_" & Cmd.GetText(1045, 1)
                    If InStr(1, Cmd.GetText(1045, 2), "_", CompareMethod.Text) < 1 Then Temp &= "_" & Cmd.GetText(1045, 2)
                    ' With toggle 1042 equal to 1, the upper row passes DimXNom as upper limit and
                    ' the literal -99999 as lower limit. Otherwise the row is relabelled "UAME"
                    ' and takes DimXMim as its lower limit.
                    If Cmd.GetToggleValue(1042, 0) = 1 Then
                        DimSuccess = AddDim(DimPrefix, DimSuffix, Temp, DimCmdType, DimNom, DimPlus, DimXNom, "0", "-99999", "0", AssignCriticity(), DimComment, OutputMode, 0, 0)
                    Else
                        Temp = "UAME"
                        DimSuccess = AddDim(DimPrefix, DimSuffix, Temp, DimCmdType, DimNom, DimPlus, DimXNom, "0", DimXMim, "0", AssignCriticity(), DimComment, OutputMode, 0, 0)
                    End If

                    ' The lower row is built the same way from texts 1046,1 and 1046,2, starting
                    ' from "SizeL". With toggle 1042 equal to 1 its upper limit is the literal
                    ' 99999; otherwise it is relabelled "Local" and uses the same DimXNom and
                    ' DimXMim pair as the upper row.
                    Temp = "SizeL"
                    If InStr(1, Cmd.GetText(1046, 1), "_", CompareMethod.Text) < 1 Then Temp &= "_" & Cmd.GetText(1046, 1)
                    If InStr(1, Cmd.GetText(1046, 2), "_", CompareMethod.Text) < 1 Then Temp &= "_" & Cmd.GetText(1046, 2)
                    If Cmd.GetToggleValue(1042, 0) = 1 Then
                        DimSuccess = AddDim(DimPrefix, DimSuffix, Temp, DimCmdType, DimNom, DimMinus, "99999", "0", DimXMim, "0", AssignCriticity(), DimComment, OutputMode, 0, 0)
                    Else
                        Temp = "Local"
                        DimSuccess = AddDim(DimPrefix, DimSuffix, Temp, DimCmdType, DimNom, DimMinus, DimXNom, "0", DimXMim, "0", AssignCriticity(), DimComment, OutputMode, 0, 0)
                    End If

                End If

            End If

            If DimCmdType = 1303 Or DimCmdType = 1302 Then   'slots

                ' Rows from slot commands take node 0 unless the CnID 2 branch below assigns nodes
                ' explicitly.
                CurTPNode = 0
                CurTPNodeRef = 0

                CmdID = Cmd.ID
                ' Unlike the dimension branch, the output mode here is toggle 165 as read, with no
                ' shift by one and no range check. CnID, from toggle 708, selects which of the
                ' blocks below runs; values not listed in them add no rows.
                OutputMode = Cmd.GetToggleValue(165, 0)
                CnID = Cmd.getToggleValue(708, 0)
                WriteLog("C:\hexagon\flexreport2\pcdimp.txt", CmdID, False)

                ' CnID 7 and 8: one row per feature identifier, plus optional global and local
                ' size rows.
                If CnID = 7 Or CnID = 8 Then

                    VAL1 = 0
                    l1 = 0

                    ' Feature identifiers are read from text 3 at index n1 until the first empty
                    ' one, with a hard limit of 1000. VAL1 advances in step with n1 and indexes
                    ' the per-feature fields.
                    For n1 = 1 To 1000
                        S = Trim(Cmd.GetText(3, n1))
                        If S = "" Then Exit For
                        VAL1 += 1
                        ' Format to "0.000000" and back into a Double rounds each value to six
                        ' decimals. The string is produced and parsed with the current culture's
                        ' decimal separator.
                        DimXNom = Format(CDbl(Cmd.GetFieldValueEx(340, VAL1, "SEG=1")), "0.000000")
                        DimXMim = Format(CDbl(Cmd.GetFieldValue(997, 1)), "0.000000")
                        DimPrefix = CmdID
                        ' The first feature keeps the bare command ID and later ones get a
                        ' zero-based suffix. For example, with ID "FCF1" the third feature is
                        ' named "FCF1_2".
                        If n1 > 1 Then DimPrefix = CmdID & "_" & (n1 - 1)

                        ' The row's axis label is the text of field 708 of the command, so every
                        ' feature of the command shares it.
                        Temp = Cmd.GetFieldValue(708, 0)
                        DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, "0", DimXNom, DimXMim, "0", "0", CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                        l1 += 1

                        ' When text 1001,1 is not "0", a "Size_Global" row is added from the SIZE
                        ' segment fields, with the minus value given the sign set by
                        ' SignConvention.
                        If Cmd.GetText(1001, 1) <> "0" Then
                            DimNom = Format(CDbl(Cmd.GetFieldValueEx(1068, VAL1, "SIZE")), "0.000000")
                            DimXMim = Format(CDbl(Cmd.GetFieldValueEx(1043, VAL1, "SIZE")), "0.000000")
                            DimMinus = Format(CDbl(Cmd.GetFieldValueEx(1044, VAL1, "SIZE")) * SignConvention, "0.000000")
                            DimXNom = Format(CDbl(Cmd.GetFieldValueEx(1049, VAL1, "SIZE")), "0.000000")
                            DimPrefix = CmdID
                            If n1 > 1 Then DimPrefix = CmdID & "_" & (n1 - 1)
                            Temp = "Size_Global"
                            DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, DimNom, DimXNom, DimXMim, "0", DimMinus, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                            l1 += 1
                        End If

                        ' The "Size_Local" row reads only field 1050. DimNom, DimXMim and DimMinus
                        ' are reused from the global block above, or kept from earlier commands if
                        ' that block did not run.
                        If Cmd.GetText(1001, 2) <> "0" Then
                            DimXNom = Format(CDbl(Cmd.GetFieldValueEx(1050, VAL1, "SIZE")), "0.000000")
                            DimPrefix = CmdID
                            If n1 > 1 Then DimPrefix = CmdID & "_" & (n1 - 1)
                            Temp = "Size_Local"
                            DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, DimNom, DimXNom, DimXMim, "0", DimMinus, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                            l1 += 1
                        End If

                        ' l1 counts the rows added for the current feature. When another feature
                        ' follows, iSelUsed is reduced by that count and l1 starts again at 0. The
                        ' rows of the last feature never reduce iSelUsed.
                        If Cmd.GetText(3, n1 + 1) <> "" Then
                            iSelUsed -= l1
                            l1 = 0
                        End If

                    Next n1

                End If

                ' These CnIDs share one block. It handles up to two segments per feature, each
                ' with its own reference label, then size and datum-size rows per feature.
                If CnID = 11 Or CnID = 12 Or CnID = 5 Or CnID = 6 Or CnID = 13 Or CnID = 14 Or CnID = 17 Or CnID = 18 Or CnID = 15 Or CnID = 16 Or CnID = 9 Or CnID = 10 Then

                    VAL1 = 0
                    l1 = 0

                    For n1 = 1 To 1000
                        S1 = Trim(Cmd.GetText(3, n1))
                        If S1 = "" Then Exit For
                        VAL1 += 1
                        ' p1 runs over segment 1 and segment 2. The loop stops early when text
                        ' 1065 of the segment is empty, so a one-segment command yields only one
                        ' row here.
                        For p1 = 1 To 2
                            ' With mode 0, the label is the feature identifier followed by each
                            ' non-empty reference of the segment, separated by hyphens. Reading
                            ' stops at the first empty entry or after 100.
                            If RefPatternMode = 0 Then
                                S = S1
                                r1 = 1
                                Do
                                    L = Cmd.GetTextEx(1126, r1, "SEG=" & p1)
                                    L = Trim(L)
                                    If L = "" Then Exit Do
                                    S = S & "-" & L
                                    r1 += 1
                                Loop Until r1 > 100
                            End If
                            ' With mode 1, the references go in brackets joined by " - ". The last
                            ' three characters are cut to drop the trailing " - ", so A and B give
                            ' " (A - B)". Without references, the identifier stays bare.
                            If RefPatternMode = 1 Then
                                S = S1
                                RefText = ""
                                r1 = 1
                                Do
                                    L = Cmd.GetTextEx(1126, r1, "SEG=" & p1)
                                    L = Trim(L)
                                    If L = "" Then Exit Do
                                    RefText = RefText & L & " - "
                                    r1 += 1
                                Loop Until r1 > 100
                                If RefText <> "" Then
                                    RefText = " (" & Left(RefText, Len(RefText) - 3) & ")"
                                End If
                                S = S & RefText
                            End If
                            If Cmd.GetTextEx(1065, p1, "SEG=" & p1) = "" Then Exit For
                            DimXNom = Format(CDbl(Cmd.GetFieldValueEx(328, VAL1, "SEG=" & p1)), "0.000000")
                            DimBonus = Format(CDbl(Cmd.GetFieldValueEx(332, VAL1, "SEG=" & p1)), "0.000000")
                            DimPlus = Format(CDbl(Cmd.GetFieldValueEx(336, VAL1, "SEG=" & p1)), "0.000000")
                            ' Field 997 is indexed by the segment number p1, while the other
                            ' fields of the segment are indexed by the feature counter VAL1.
                            DimXMim = Format(CDbl(Cmd.GetFieldValueEx(997, p1, "SEG=" & p1)), "0.000000")
                            Bonus = Format(CDbl(Cmd.GetFieldValueEx(324, VAL1, "SEG=" & p1)), "0.000000")
                            ' The bonus from field 324 is added to the tolerance before it is
                            ' passed as upper limit. For example, 0.1 plus a bonus of 0.05 gives
                            ' 0.15.
                            DimXMim += Bonus
                            DimPrefix = CmdID
                            If n1 > 1 Then DimPrefix = CmdID & "_" & (n1 - 1)
                            Temp = Cmd.GetFieldValueEx(708, VAL1, "SEG=" & p1)
                            ' For CnID 15, 16, 9 and 10, the second segment's label gets " PER
                            ' UNIT" so its row can be told apart from segment 1.
                            If CnID = 15 Or CnID = 16 Or CnID = 9 Or CnID = 10 Then
                                If p1 = 2 Then Temp &= " PER UNIT"
                            End If
                            DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, "0", DimXNom, DimXMim, "0", "0", CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)

                            ' In free-ST mode, CnID 15 and 16 add -MAX and -MIN rows. They carry
                            ' fields 332 and 336 as measured values and split the tolerance
                            ' symmetrically. For example, 0.2 gives +0.1 and -0.1.
                            If CnID = 15 Or CnID = 16 Then
                                If IsFreeSTMode Then
                                    If Not OutputSizeStyleDF Then iSelUsed -= 1
                                    DimSuccess = AddDim(DimPrefix, S, Temp & "-MAX", DimCmdType, "0", DimBonus, DimXMim / 2, "0", -DimXMim / 2, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                                    If Not OutputSizeStyleDF Then iSelUsed -= 1
                                    DimSuccess = AddDim(DimPrefix, S, Temp & "-MIN", DimCmdType, "0", DimPlus, DimXMim / 2, "0", -DimXMim / 2, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                                End If
                            End If
                            l1 += 1

                        Next p1

                        ' The size rows below use the label S from the last segment read, so with
                        ' mode 0 or 1 they carry that segment's reference text.
                        If Cmd.GetText(1001, 1) <> "0" Then
                            DimNom = Format(CDbl(Cmd.GetFieldValueEx(1068, VAL1, "SIZE")), "0.000000")
                            DimXMim = Format(CDbl(Cmd.GetFieldValueEx(1043, VAL1, "SIZE")), "0.000000")
                            DimMinus = Format(CDbl(Cmd.GetFieldValueEx(1044, VAL1, "SIZE")) * SignConvention, "0.000000")
                            DimXNom = Format(CDbl(Cmd.GetFieldValueEx(1049, VAL1, "SIZE")), "0.000000")
                            DimPrefix = CmdID
                            If n1 > 1 Then DimPrefix = CmdID & "_" & (n1 - 1)
                            Temp = "Size_Global"
                            DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, DimNom, DimXNom, DimXMim, "0", DimMinus, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                            l1 += 1
                        End If

                        If Cmd.GetText(1001, 2) <> "0" Then
                            DimXNom = Format(CDbl(Cmd.GetFieldValueEx(1050, VAL1, "SIZE")), "0.000000")
                            DimPrefix = CmdID
                            If n1 > 1 Then DimPrefix = CmdID & "_" & (n1 - 1)
                            Temp = "Size_Local"
                            DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, DimNom, DimXNom, DimXMim, "0", DimMinus, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                            l1 += 1
                        End If

                        ' The datum-size row is written only when text 728 of the DATUMSIZE
                        ' segment reads "YES". It uses fields 1146 to 1149, with the minus value
                        ' given the sign set by SignConvention.
                        If Cmd.GetTextEx(728, 0, "DATUMSIZE") = "YES" Then 'if size is to be printed
                            DimNom = Format(CDbl(Cmd.GetFieldValueEx(1146, VAL1, "DATUMSIZE")), "0.000000")
                            DimXMim = Format(CDbl(Cmd.GetFieldValueEx(1147, VAL1, "DATUMSIZE")), "0.000000")
                            DimMinus = Format(CDbl(Cmd.GetFieldValueEx(1148, VAL1, "DATUMSIZE")) * SignConvention, "0.000000")
                            DimXNom = Format(CDbl(Cmd.GetFieldValueEx(1149, VAL1, "DATUMSIZE")), "0.000000")
                            DimPrefix = CmdID
                            If n1 > 1 Then DimPrefix = CmdID & "_" & (n1 - 1)
                            Temp = "Size_Datum"
                            DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, DimNom, DimXNom, DimXMim, "0", DimMinus, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                            l1 += 1
                        End If

                        ' Same per-feature adjustment of iSelUsed as in the CnID 7 and 8 block;
                        ' the last feature's rows are left counted.
                        If Cmd.GetText(3, n1 + 1) <> "" Then
                            iSelUsed -= l1
                            l1 = 0
                        End If

                    Next n1

                End If

                ' CnID 2: each segment gives one row with node numbers, followed by one row for
                ' each recognised reference axis. Size rows are added only for segment 1.
                If CnID = 2 Then

                    VAL1 = 0
                    l1 = 0

                    For n1 = 1 To 1000

                        S1 = Trim(Cmd.GetText(3, n1))
                        If S1 = "" Then Exit For

                        VAL1 += 1

                        ' Up to 1000 segments are read per feature, stopping at the first segment
                        ' whose text 1065 is empty.
                        For p1 = 1 To 1000

                            If RefPatternMode = 0 Then
                                S = S1
                                r1 = 1
                                Do
                                    L = Cmd.GetTextEx(1126, r1, "SEG=" & p1)
                                    L = Trim(L)
                                    If L = "" Then Exit Do
                                    S = S & "-" & L
                                    r1 += 1
                                Loop Until r1 > 100
                            End If
                            If RefPatternMode = 1 Then
                                S = S1
                                RefText = ""
                                r1 = 1
                                Do
                                    L = Cmd.GetTextEx(1126, r1, "SEG=" & p1)
                                    L = Trim(L)
                                    If L = "" Then Exit Do
                                    RefText = RefText & L & " - "
                                    r1 += 1
                                Loop Until r1 > 100
                                If RefText <> "" Then
                                    RefText = " (" & Left(RefText, Len(RefText) - 3) & ")"
                                End If
                                S = S & RefText
                            End If

                            If Cmd.GetTextEx(1065, p1, "SEG=" & p1) = "" Then Exit For
                            DimXNom = Format(CDbl(Cmd.GetFieldValueEx(340, VAL1, "SEG=" & p1)), "0.000000")
                            DimXMim = Format(CDbl(Cmd.GetFieldValueEx(997, p1, "SEG=" & p1)), "0.000000")
                            Bonus = Format(CDbl(Cmd.GetFieldValueEx(324, VAL1, "SEG=" & p1)), "0.000000")

                            DimPrefix = CmdID
                            If n1 > 1 Then DimPrefix = CmdID & "_" & (n1 - 1)
                            Temp = Cmd.GetFieldValueEx(708, VAL1, "SEG=" & p1)
                            ' Rows from segment 2 get "_L" added to their prefix, so for example
                            ' "FCF1_L" or "FCF1_1_L".
                            If p1 = 2 Then DimPrefix = DimPrefix & "_L"

                            ' The segment row calls IncrementTPNodes with the point flag set, and
                            ' the axis rows below call it with the size flag set. Each call
                            ' updates the shared TPNode and TPNodeRef, which are copied right away
                            ' before the next call can change them.
                            DimSuccess = IncrementTPNodes(DimPrefix, True, False)
                            CurTPNode = TPNode
                            CurTPNodeRef = TPNodeRef

                            ' The bonus is passed both in its own slot and added into the upper
                            ' limit. The lower limit is "0".
                            DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, "0", DimXNom, DimXMim + Bonus, Bonus, "0", CnID, AssignCriticity(), DimComment, OutputMode, CurTPNode, CurTPNodeRef)
                            l1 += 1

                            ' Each feature owns six consecutive reference entries. For example,
                            ' feature 2 (VAL1 = 2) reads entries 7 to 12.
                            For M = 1 To 6
                                FromRef = M + (VAL1 - 1) * 6
                                Temp = Cmd.GetTextEx(690, FromRef, "SEG=" & p1)
                                ' Only entries labelled X, Y, Z, PR or PA become rows. Their
                                ' tolerances are forced to zero, and the entry label becomes the
                                ' axis text.
                                If Temp = "X" Or Temp = "Y" Or Temp = "Z" Or Temp = "PR" Or Temp = "PA" Then
                                    DimNom = Format(CDbl(Cmd.GetFieldValueEx(691, FromRef, "SEG=" & p1)), "0.000000")
                                    DimXMim = "0.000000"
                                    DimMinus = "0.000000"
                                    DimXNom = Format(CDbl(Cmd.GetFieldValueEx(692, FromRef, "SEG=" & p1)), "0.000000")
                                    DimSuccess = IncrementTPNodes(DimPrefix, False, True)
                                    CurTPNode = TPNode
                                    CurTPNodeRef = TPNodeRef
                                    DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, DimNom, DimXNom, DimXMim, "0", DimMinus, CnID, AssignCriticity(), DimComment, OutputMode, CurTPNode, CurTPNodeRef)
                                    l1 += 1

                                End If
                            Next M


                            ' Size, local size and datum-size rows come only from the first
                            ' segment, so a two-segment feature does not report them twice.
                            If p1 = 1 Then

                                If Cmd.GetText(1001, 1) <> "0" Then

                                    DimNom = Format(CDbl(Cmd.GetFieldValueEx(1068, VAL1, "SIZE")), "0.000000")
                                    DimXMim = Format(CDbl(Cmd.GetFieldValueEx(1043, VAL1, "SIZE")), "0.000000")
                                    DimMinus = Format(CDbl(Cmd.GetFieldValueEx(1044, VAL1, "SIZE")) * SignConvention, "0.000000")
                                    DimXNom = Format(CDbl(Cmd.GetFieldValueEx(1049, VAL1, "SIZE")), "0.000000")
                                    Temp = "DF"
                                    ' SplitTPAndSize chooses the row name. With 0, the row uses
                                    ' the same prefix as the segment row. With 1, it uses the bare
                                    ' feature identifier S1, which puts the size rows under the
                                    ' feature rather than the command. Other values add no row.
                                    If SplitTPAndSize = 0 Then DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, DimNom, DimXNom, DimXMim, "0", DimMinus, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                                    If SplitTPAndSize = 1 Then DimSuccess = AddDim(S1, S, Temp, DimCmdType, DimNom, DimXNom, DimXMim, "0", DimMinus, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                                    l1 += 1
                                End If

                                If Cmd.GetText(1001, 2) <> "0" Then
                                    DimXNom = Format(CDbl(Cmd.GetFieldValueEx(1050, VAL1, "SIZE")), "0.000000")
                                    Temp = "DF_Local"

                                    If SplitTPAndSize = 0 Then DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, DimNom, DimXNom, DimXMim, "0", DimMinus, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                                    If SplitTPAndSize = 1 Then DimSuccess = AddDim(S1, S, Temp, DimCmdType, DimNom, DimXNom, DimXMim, "0", DimMinus, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                                    l1 += 1
                                End If

                                ' The datum-size row follows the same "YES" test and the same
                                ' SplitTPAndSize naming as the size rows above.
                                If Cmd.GetTextEx(728, 0, "DATUMSIZE") = "YES" Then 'if size is to be printed
                                    DimNom = Format(CDbl(Cmd.GetFieldValueEx(1146, VAL1, "DATUMSIZE")), "0.000000")
                                    DimXMim = Format(CDbl(Cmd.GetFieldValueEx(1147, VAL1, "DATUMSIZE")), "0.000000")
                                    DimMinus = Format(CDbl(Cmd.GetFieldValueEx(1148, VAL1, "DATUMSIZE")) * SignConvention, "0.000000")
                                    DimXNom = Format(CDbl(Cmd.GetFieldValueEx(1149, VAL1, "DATUMSIZE")), "0.000000")

                                    Temp = "Size_Datum"

                                    If SplitTPAndSize = 0 Then DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, DimNom, DimXNom, DimXMim, "0", DimMinus, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                                    If SplitTPAndSize = 1 Then DimSuccess = AddDim(S1, S, Temp, DimCmdType, DimNom, DimXNom, DimXMim, "0", DimMinus, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)

                                    l1 += 1
                                End If

                            End If

                        Next p1

                        ' Per-feature reduction of iSelUsed by the number of rows counted in l1,
                        ' skipped for the last feature.
                        If Cmd.GetText(3, n1 + 1) <> "" Then
                            iSelUsed -= l1
                            l1 = 0
                        End If

                    Next n1

                End If

            End If

            ' Type 184 commands use the same CnID toggle as slots, but their values come from
            ' plain fields indexed by a running counter rather than from named segments.
            If DimCmdType = 184 Then

                CurTPNode = 0
                CurTPNodeRef = 0

                CmdID = Cmd.ID
                ' The output mode is again toggle 165 as read, with no shift by one.
                OutputMode = Cmd.GetToggleValue(165, 0)
                CnID = Cmd.getToggleValue(708, 0)
                WriteLog("C:\hexagon\flexreport2\pcdimp.txt", CmdID, False)

                ' CnID 11 and 12: one row per feature with its bonus, plus an optional DF row,
                ' with -MAX and -MIN rows in free-ST mode.
                If CnID = 11 Or CnID = 12 Then

                    Temp = Cmd.GetFieldValue(708, 0)
                    VAL1 = 0
                    For n1 = 1 To 1000
                        S = Cmd.GetText(3, n1)
                        S = Trim(S)
                        If S = "" Then Exit For
                        ' The reference suffix comes from text 703 and does not depend on n1, so
                        ' every feature of the command carries the same references.
                        If RefPatternMode = 0 Then
                            For l1 = 1 To 100
                                If Cmd.GetText(703, l1) = "" Then Exit For
                                S = S & "-" & Trim(Cmd.GetText(703, l1))
                            Next l1
                        End If
                        If RefPatternMode = 1 Then
                            RefText = ""
                            For l1 = 1 To 100
                                L = Cmd.GetText(703, l1)
                                If L = "" Then Exit For
                                RefText = RefText & L & " - "
                            Next l1
                            If RefText <> "" Then
                                RefText = " (" & Left(RefText, Len(RefText) - 3) & ")"
                            End If
                            S = S + RefText
                        End If

                        VAL1 += 1
                        ' Fields 688 (measured), 693 (tolerance) and 658 (bonus) are indexed by
                        ' VAL1, which counts features from 1.
                        DimXNom = Format(CDbl(Cmd.GetFieldValue(688, VAL1)), "0.000000")
                        DimXMim = Format(CDbl(Cmd.GetFieldValue(693, VAL1)), "0.000000")
                        Bonus = Format(CDbl(Cmd.GetFieldValue(658, VAL1)), "0.000000")

                        DimPrefix = CmdID
                        If n1 > 1 Then DimPrefix = CmdID & "_" & (n1 - 1)

                        ' The upper limit is the tolerance plus the bonus, and the lower limit is
                        ' "0".
                        DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, "0", DimXNom, DimXMim + Bonus, Bonus, "0", CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                        ' When another feature follows, iSelUsed drops by one here. It drops by
                        ' one more at the end of the iteration, and by a further one after the DF
                        ' block if the next feature also has DF text.
                        If Cmd.GetText(3, n1 + 1) <> "" Then iSelUsed -= 1

                        ' A DF row is added only when text 645 at this feature's index is
                        ' non-empty. The minus value from field 649 is given the sign set by
                        ' SignConvention.
                        If Cmd.GetText(645, n1) <> "" Then
                            DimXNom = Format(CDbl(Cmd.GetFieldValue(647, VAL1)), "0.000000")
                            DimXMim = Format(CDbl(Cmd.GetFieldValue(648, VAL1)), "0.000000")
                            DimMinus = Format(CDbl(Cmd.GetFieldValue(649, VAL1)) * SignConvention, "0.000000")
                            DimNom = Format(CDbl(Cmd.GetFieldValue(646, VAL1)), "0.000000")
                            DimPlus = Format(CDbl(Cmd.GetFieldValue(769, VAL1)), "0.000000")
                            DimBonus = Format(CDbl(Cmd.GetFieldValue(768, VAL1)), "0.000000")

                            DimPrefix = CmdID
                            If n1 > 1 Then DimPrefix = CmdID & "_" & (n1 - 1)

                            DimSuccess = AddDim(DimPrefix, S, "DF", DimCmdType, DimNom, DimXNom, DimXMim, "0", DimMinus, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)

                            ' In free-ST mode, the -MAX and -MIN rows carry fields 768 and 769 as
                            ' measured values and reuse the DF row's tolerances.
                            If IsFreeSTMode Then
                                If Not OutputSizeStyleDF Then iSelUsed -= 1
                                DimSuccess = AddDim(DimPrefix, S, "DF-MAX", DimCmdType, "0", DimBonus, DimXMim, "0", DimMinus, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                                If Not OutputSizeStyleDF Then iSelUsed -= 1
                                DimSuccess = AddDim(DimPrefix, S, "DF-MIN", DimCmdType, "0", DimPlus, DimXMim, "0", DimMinus, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                            End If

                            If Cmd.GetText(645, n1 + 1) <> "" Then iSelUsed -= 1
                        End If

                        If Cmd.GetText(3, n1 + 1) <> "" Then iSelUsed -= 1

                    Next n1

                End If

                ' For these CnIDs each feature gives a single row with measured value and
                ' tolerance; there is no bonus and no lower limit.
                If CnID = 5 Or CnID = 6 Or CnID = 13 Or CnID = 14 Or CnID = 17 Or CnID = 18 Then

                    Temp = Cmd.GetFieldValue(708, 0)

                    VAL1 = 0
                    For n1 = 1 To 1000
                        S = Cmd.GetText(3, n1)
                        S = Trim(S)
                        If S = "" Then Exit For
                        If RefPatternMode = 0 Then
                            For l1 = 1 To 100
                                If Cmd.GetText(703, l1) = "" Then Exit For
                                S = S & "-" & Trim(Cmd.GetText(703, l1))
                            Next l1
                        End If
                        If RefPatternMode = 1 Then
                            RefText = ""
                            For l1 = 1 To 100
                                L = Cmd.GetText(703, l1)
                                If L = "" Then Exit For
                                RefText = RefText & L & " - "
                            Next l1
                            If RefText <> "" Then
                                RefText = " (" & Left(RefText, Len(RefText) - 3) & ")"
                            End If
                            S = S + RefText
                        End If
                        VAL1 += 1
                        DimXNom = Format(CDbl(Cmd.GetFieldValue(688, VAL1)), "0.000000")
                        DimXMim = Format(CDbl(Cmd.GetFieldValue(693, VAL1)), "0.000000")
                        DimPrefix = CmdID
                        If n1 > 1 Then DimPrefix = CmdID & "_" & (n1 - 1)
                        DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, "0", DimXNom, DimXMim, "0", "0", CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                        If Cmd.GetText(3, n1 + 1) <> "" Then iSelUsed -= 1
                    Next n1

                End If


                ' CnID 7 and 8: with mode 1 the identifier is repeated in brackets, so "CIR1"
                ' becomes "CIR1 (CIR1)". Text 703 is not read here.
                If CnID = 7 Or CnID = 8 Then

                    Temp = Cmd.GetFieldValue(708, 0)

                    VAL1 = 0
                    For n1 = 1 To 1000
                        S = Cmd.GetText(3, n1)
                        S = Trim(S)
                        If S = "" Then Exit For
                        If RefPatternMode = 1 Then S = S & " (" & S & ")"
                        VAL1 += 1
                        DimXNom = Format(CDbl(Cmd.GetFieldValue(688, VAL1)), "0.000000")
                        DimXMim = Format(CDbl(Cmd.GetFieldValue(693, VAL1)), "0.000000")
                        DimPrefix = CmdID
                        If n1 > 1 Then DimPrefix = CmdID & "_" & (n1 - 1)
                        DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, "0", DimXNom, DimXMim, "0", "0", CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                        If Cmd.GetText(3, n1 + 1) <> "" Then iSelUsed -= 1
                    Next n1

                End If


                ' CnID 9 and 10: toggle 724 equal to 2 adds a second "PER UNIT" row for each
                ' feature. That row takes the next VAL1 entry, so the measured and tolerance
                ' fields alternate between main rows and per-unit rows.
                If CnID = 9 Or CnID = 10 Then

                    Temp = Cmd.GetFieldValue(708, 0)
                    If Cmd.GetToggleValue(724, 0) = 2 Then
                        OutputRefValue = True
                    Else
                        OutputRefValue = False
                    End If
                    VAL1 = 0
                    For n1 = 1 To 1000
                        S = Cmd.GetText(3, n1)
                        S = Trim(S)
                        If S = "" Then Exit For
                        If RefPatternMode = 1 Then S = S & " (" & S & ")"
                        VAL1 += 1
                        DimXNom = Format(CDbl(Cmd.GetFieldValue(688, VAL1)), "0.000000")
                        DimXMim = Format(CDbl(Cmd.GetFieldValue(693, VAL1)), "0.000000")
                        DimPrefix = CmdID
                        If n1 > 1 Then DimPrefix = CmdID & "_" & (n1 - 1)
                        DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, "0", DimXNom, DimXMim, "0", "0", CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                        If OutputRefValue = True Then
                            VAL1 += 1
                            DimXNom = Format(CDbl(Cmd.GetFieldValue(688, VAL1)), "0.000000")
                            DimXMim = Format(CDbl(Cmd.GetFieldValue(693, VAL1)), "0.000000")
                            DimPrefix = CmdID
                            If n1 > 1 Then DimPrefix = CmdID & "_" & (n1 - 1)
                            ' The per-unit label appends texts 326 and 327 joined by "x" to the
                            ' feature label.
                            DimSuccess = AddDim(DimPrefix, S & " " & Cmd.GetText(326, 0) & "x" & Cmd.GetText(327, 0), Temp & " PER UNIT", DimCmdType, "0", DimXNom, DimXMim, "0", "0", CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                        End If
                        ' The reduction of iSelUsed matches the rows written: one per feature
                        ' without the per-unit row, two with it, and none after the last feature.
                        If Cmd.GetText(3, n1 + 1) <> "" And OutputRefValue = False Then iSelUsed -= 1
                        If Cmd.GetText(3, n1 + 1) <> "" And OutputRefValue = True Then iSelUsed -= 2
                    Next n1

                End If

                ' CnID 15 and 16 produce rows for the whole command rather than per feature: all
                ' identifiers are joined into one comma-separated label. For example, A, B and C
                ' give "A,B,C" after the trailing comma is cut.
                If CnID = 15 Or CnID = 16 Then

                    Temp = Cmd.GetFieldValue(708, 0)
                    If Cmd.GetToggleValue(724, 0) = 2 Then
                        OutputRefValue = True
                    Else
                        OutputRefValue = False
                    End If
                    RefText = Cmd.GetText(326, 0)

                    VAL1 = 0
                    ' Three cases. With the reference-value toggle and non-empty text 326, a main
                    ' row and a per-unit row are written. With the toggle but empty text 326, a
                    ' main row and a "-COMP" row are written. Without the toggle, only a main row
                    ' is written.
                    If OutputRefValue = True Then
                        If RefText <> "" Then

                            S = ""
                            For n1 = 1 To 1000
                                If Cmd.GetText(3, n1) = "" Then Exit For
                                S = S & Trim(Cmd.GetText(3, n1)) & ","
                            Next n1
                            S = Left(S, Len(S) - 1)

                            ' VAL1 starts at 0 for this command, so the main row reads entry 1 of
                            ' each field and the per-unit row reads entry 2.
                            VAL1 += 1
                            DimXNom = Format(CDbl(Cmd.GetFieldValue(688, VAL1)), "0.000000")
                            DimBonus = Format(CDbl(Cmd.GetFieldValue(695, VAL1)), "0.000000")
                            DimPlus = Format(CDbl(Cmd.GetFieldValue(696, VAL1)), "0.000000")
                            DimXMim = Format(CDbl(Cmd.GetFieldValue(693, VAL1)), "0.000000")
                            DimPrefix = CmdID
                            DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, "0", DimXNom, DimXMim, "0", "0", CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)

                            If IsFreeSTMode Then
                                If Not OutputSizeStyleDF Then iSelUsed -= 1
                                ' The -MAX and -MIN rows take fields 695 and 696 as measured
                                ' values and split the tolerance symmetrically. For example, 0.3
                                ' gives +0.15 and -0.15.
                                DimSuccess = AddDim(DimPrefix, S, Temp & "-MAX", DimCmdType, "0", DimBonus, DimXMim / 2, "0", -DimXMim / 2, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                                If Not OutputSizeStyleDF Then iSelUsed -= 1
                                DimSuccess = AddDim(DimPrefix, S, Temp & "-MIN", DimCmdType, "0", DimPlus, DimXMim / 2, "0", -DimXMim / 2, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                            End If

                            VAL1 += 1
                            DimXNom = Format(CDbl(Cmd.GetFieldValue(688, VAL1)), "0.000000")
                            DimBonus = Format(CDbl(Cmd.GetFieldValue(695, VAL1)), "0.000000")
                            DimPlus = Format(CDbl(Cmd.GetFieldValue(696, VAL1)), "0.000000")
                            DimXMim = Format(CDbl(Cmd.GetFieldValue(693, VAL1)), "0.000000")
                            DimPrefix = CmdID
                            ' The per-unit label adds " /" and text 326 to the joined identifiers,
                            ' so "A,B" with text 326 of "10" becomes "A,B /10".
                            DimSuccess = AddDim(DimPrefix, S & " /" & Cmd.GetText(326, 0), Temp & " PER UNIT", DimCmdType, "0", DimXNom, DimXMim, "0", "0", CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)

                            If IsFreeSTMode Then
                                If Not OutputSizeStyleDF Then iSelUsed -= 1
                                DimSuccess = AddDim(DimPrefix, S & " /" & Cmd.GetText(326, 0), Temp & "-MAX PER UNIT", DimCmdType, "0", DimBonus, DimXMim / 2, "0", -DimXMim / 2, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                                If Not OutputSizeStyleDF Then iSelUsed -= 1
                                DimSuccess = AddDim(DimPrefix, S & " /" & Cmd.GetText(326, 0), Temp & "-MIN PER UNIT", DimCmdType, "0", DimPlus, DimXMim / 2, "0", -DimXMim / 2, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                            End If

                        Else

                            S = ""
                            For n1 = 1 To 1000
                                If Cmd.GetText(3, n1) = "" Then Exit For
                                S = S & Trim(Cmd.GetText(3, n1)) & ","
                            Next n1
                            S = Left(S, Len(S) - 1)

                            ' In this case, and in the one without the toggle, the datum
                            ' references from text 703 are appended to the joined label. The
                            ' per-unit case above leaves them out.
                            If RefPatternMode = 0 Then
                                For l1 = 1 To 100
                                    If Cmd.GetText(703, l1) = "" Then Exit For
                                    S = S & "-" & Trim(Cmd.GetText(703, l1))
                                Next l1
                            End If
                            If RefPatternMode = 1 Then
                                RefText = ""
                                For l1 = 1 To 100
                                    L = Trim(Cmd.GetText(703, l1))
                                    If L = "" Then Exit For
                                    RefText = RefText & L & " - "
                                Next l1
                                If RefText <> "" Then
                                    RefText = " (" & Left(RefText, Len(RefText) - 3) & ")"
                                End If
                                S = S + RefText
                            End If

                            VAL1 += 1
                            DimXNom = Format(CDbl(Cmd.GetFieldValue(688, VAL1)), "0.000000")
                            DimBonus = Format(CDbl(Cmd.GetFieldValue(695, VAL1)), "0.000000")
                            DimPlus = Format(CDbl(Cmd.GetFieldValue(696, VAL1)), "0.000000")
                            DimXMim = Format(CDbl(Cmd.GetFieldValue(693, VAL1)), "0.000000")
                            DimPrefix = CmdID
                            DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, "0", DimXNom, DimXMim, "0", "0", CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)

                            If IsFreeSTMode Then
                                If Not OutputSizeStyleDF Then iSelUsed -= 1
                                DimSuccess = AddDim(DimPrefix, S, Temp & "-MAX", DimCmdType, "0", DimBonus, DimXMim / 2, "0", -DimXMim / 2, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                                If Not OutputSizeStyleDF Then iSelUsed -= 1
                                DimSuccess = AddDim(DimPrefix, S, Temp & "-MIN", DimCmdType, "0", DimPlus, DimXMim / 2, "0", -DimXMim / 2, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                            End If

                            ' The "-COMP" row reads fields 771 to 775 at the same VAL1 as the main
                            ' row, not at the next entry.
                            DimXNom = Format(CDbl(Cmd.GetFieldValue(771, VAL1)), "0.000000")
                            DimBonus = Format(CDbl(Cmd.GetFieldValue(774, VAL1)), "0.000000")
                            DimPlus = Format(CDbl(Cmd.GetFieldValue(775, VAL1)), "0.000000")
                            DimXMim = Format(CDbl(Cmd.GetFieldValue(772, VAL1)), "0.000000")
                            DimPrefix = CmdID
                            DimSuccess = AddDim(DimPrefix, S, Temp & "-COMP", DimCmdType, "0", DimXNom, DimXMim, "0", "0", CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)

                            If IsFreeSTMode Then
                                If Not OutputSizeStyleDF Then iSelUsed -= 1
                                DimSuccess = AddDim(DimPrefix, S, Temp & "-MAX COMP", DimCmdType, "0", DimBonus, DimXMim / 2, "0", -DimXMim / 2, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                                If Not OutputSizeStyleDF Then iSelUsed -= 1
                                DimSuccess = AddDim(DimPrefix, S, Temp & "-MIN COMP", DimCmdType, "0", DimPlus, DimXMim / 2, "0", -DimXMim / 2, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                            End If

                        End If

                    Else

                        ' Without the toggle, only one main row is written for the whole command,
                        ' plus -MAX and -MIN in free-ST mode.
                        S = ""
                        For n1 = 1 To 1000
                            If Cmd.GetText(3, n1) = "" Then Exit For
                            S = S & Trim(Cmd.GetText(3, n1)) & ","
                        Next n1
                        S = Left(S, Len(S) - 1)

                        If RefPatternMode = 0 Then
                            For l1 = 1 To 100
                                If Cmd.GetText(703, l1) = "" Then Exit For
                                S = S & "-" & Trim(Cmd.GetText(703, l1))
                            Next l1
                        End If
                        If RefPatternMode = 1 Then
                            RefText = ""
                            For l1 = 1 To 100
                                L = Cmd.GetText(703, l1)
                                If L = "" Then Exit For
                                RefText = RefText & L & " - "
                            Next l1
                            If RefText <> "" Then
                                RefText = " (" & Left(RefText, Len(RefText) - 3) & ")"
                            End If
                            S = S + RefText
                        End If

                        VAL1 += 1
                        DimXNom = Format(CDbl(Cmd.GetFieldValue(688, VAL1)), "0.000000")
                        DimXMim = Format(CDbl(Cmd.GetFieldValue(693, VAL1)), "0.000000")
                        DimBonus = Format(CDbl(Cmd.GetFieldValue(695, VAL1)), "0.000000")
                        DimPlus = Format(CDbl(Cmd.GetFieldValue(696, VAL1)), "0.000000")
                        DimPrefix = CmdID
                        DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, "0", DimXNom, DimXMim, "0", "0", CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)

                        If IsFreeSTMode Then
                            If Not OutputSizeStyleDF Then iSelUsed -= 1
                            DimSuccess = AddDim(DimPrefix, S, Temp & "-MAX", DimCmdType, "0", DimBonus, DimXMim / 2, "0", -DimXMim / 2, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                            If Not OutputSizeStyleDF Then iSelUsed -= 1
                            DimSuccess = AddDim(DimPrefix, S, Temp & "-MIN", DimCmdType, "0", DimPlus, DimXMim / 2, "0", -DimXMim / 2, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                        End If

                    End If

                End If

                ' CnID 2 for type 184. RefCount, RefCount1, TPCount, MinTPCount and CompCount are
                ' separate running indexes into field lists shared by all features. Each one must
                ' advance only when its own list is consumed.
                If CnID = 2 Then

                    RefCount = 0
                    RefCount1 = 0
                    MinTPCount = 0
                    TPCount = 0
                    CompCount = 0
                    Count1 = 0
                    ' The first feature identifier is used as a search key to find where that
                    ' feature's entries start in the list read from field 685.
                    Criticity = Cmd.GetText(3, 1)

                    ' Each field-685 entry is trimmed and cut down to the text after its first
                    ' colon; without a colon the whole entry is kept. For example, "1:CIR1" has
                    ' length 6 and a colon at 2, so Right(…, 4) gives "CIR1". The search stops at
                    ' the first entry that starts with the key.
                    For n1 = 1 To 1000
                        L = Trim(Cmd.GetFieldValue(685, n1))
                        L = Right(L, Len(L) - InStr(1, L, ":"))
                        If Len(L) >= Len(Criticity) Then
                            If Left(L, Len(Criticity)) = Criticity Then Exit For
                        End If
                    Next n1
                    ' RefCount becomes the number of entries before the match; without a match n1
                    ' ends at 1001 and RefCount at 1000. It is advanced before each read, so the
                    ' first reference read is the matched entry itself.
                    RefCount = n1 - 1
                    m1 = 0
                    ' m1 counts the reference labels in field 690 from the matched index onward,
                    ' stopping at an empty label or when the first label repeats. For example, X,
                    ' Y, Z, X gives m1 = 3; this number of reference rows is written per feature.
                    For l1 = n1 To 1000
                        If l1 = n1 Then
                            L = Cmd.GetText(690, l1)
                            m1 += 1
                        Else
                            If Cmd.GetText(690, l1) = "" Or Cmd.GetText(690, l1) = L Then Exit For
                            m1 += 1
                        End If
                    Next l1

                    ' Reference-value rows and comment rows both need a second block of reference
                    ' entries, so its start is found only when either option is on.
                    If Cmd.GetToggleValue(724, 0) = 2 Then
                        OutputRefValue = True
                    Else
                        OutputRefValue = False
                    End If

                    If Cmd.GetText(730, 0) <> "" Then
                        OutputComment = True
                    Else
                        OutputComment = False
                    End If

                    If OutputRefValue = True Or OutputComment = True Then
                        ' The search starts two entries past RefCount and needs an exact match
                        ' with the key. RefCount1 becomes the index just before that second block.
                        For n1 = RefCount + 2 To 1000
                            L = Trim(Cmd.GetFieldValue(685, n1))
                            L = Right(L, Len(L) - InStr(1, L, ":"))
                            If L = Criticity Then Exit For
                        Next n1
                        RefCount1 = n1 - 1
                    End If

                    ' Main loop over features. Count1 counts the rows of the current feature for
                    ' the adjustment of iSelUsed at the end of the iteration.
                    For n1 = 1 To 1000

                        If Cmd.GetText(3, n1) = "" Then Exit For

                        DimPrefix = CmdID
                        If n1 > 1 Then DimPrefix = DimPrefix & "_" & (n1 - 1)

                        S = Trim(Cmd.GetText(3, n1))

                        If RefPatternMode = 0 Then
                            For l1 = 1 To 100
                                If Cmd.GetText(703, l1) = "" Then Exit For
                                S = S & "-" & Trim(Cmd.GetText(703, l1))
                            Next l1
                        End If
                        If RefPatternMode = 1 Then
                            RefText = ""
                            For l1 = 1 To 100
                                L = Trim(Cmd.GetText(703, l1))
                                If L = "" Then Exit For
                                RefText = RefText & L & " - "
                            Next l1
                            If RefText <> "" Then
                                RefText = " (" & Left(RefText, Len(RefText) - 3) & ")"
                            End If
                            S = S + RefText
                        End If

                        Temp = Cmd.GetFieldValue(708, 0)

                        ' TPCount indexes the position fields 688, 693 and 658; it advances once
                        ' per feature.
                        TPCount += 1
                        DimXNom = Format(CDbl(Cmd.GetFieldValue(688, TPCount)), "0.000000")
                        DimXMim = Format(CDbl(Cmd.GetFieldValue(693, TPCount)), "0.000000")
                        Bonus = Format(CDbl(Cmd.GetFieldValue(658, TPCount)), "0.000000")
                        DimSuccess = IncrementTPNodes(DimPrefix, True, False)
                        CurTPNode = TPNode
                        CurTPNodeRef = TPNodeRef

                        ' The bonus is passed in its own slot and added into the upper limit. The
                        ' node pair comes from the IncrementTPNodes call just before.
                        DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, "0", DimXNom, DimXMim + Bonus, Bonus, "0", CnID, AssignCriticity(), DimComment, OutputMode, CurTPNode, CurTPNodeRef)
                        Count1 += 1

                        ' Each feature reads the next m1 reference entries, so with m1 = 3 feature
                        ' 1 reads RefCount+1 to +3 and feature 2 the three after. Each reference
                        ' row gets its own node pair from IncrementTPNodes with the size flag set,
                        ' and zero tolerances.
                        For l1 = 1 To m1
                            RefCount += 1
                            DimNom = Format(CDbl(Cmd.GetFieldValue(691, RefCount)), "0.000000")
                            DimXNom = Format(CDbl(Cmd.GetFieldValue(692, RefCount)), "0.000000")
                            Temp = Cmd.GetText(690, RefCount)
                            DimSuccess = IncrementTPNodes(DimPrefix, False, True)
                            CurTPNode = TPNode
                            CurTPNodeRef = TPNodeRef
                            DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, DimNom, DimXNom, "0", "0", "0", CnID, AssignCriticity(), DimComment, OutputMode, CurTPNode, CurTPNodeRef)
                            Count1 += 1

                        Next l1

                        ' MinTPCount advances only for features whose text 645 is non-empty, so DF
                        ' values are read from a list that holds only those features.
                        If Cmd.GetText(645, n1) <> "" Then
                            MinTPCount += 1
                            DimNom = Format(CDbl(Cmd.GetFieldValue(646, MinTPCount)), "0.000000")
                            DimXNom = Format(CDbl(Cmd.GetFieldValue(647, MinTPCount)), "0.000000")
                            DimXMim = Format(CDbl(Cmd.GetFieldValue(648, MinTPCount)), "0.000000")
                            DimMinus = Format(CDbl(Cmd.GetFieldValue(649, MinTPCount)) * SignConvention, "0.000000")
                            Temp = "DF"
                            DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, DimNom, DimXNom, DimXMim, "0", DimMinus, CnID, AssignCriticity(), DimComment, OutputMode, 0, 0)
                            Count1 += 1
                        End If

                        ' Reference-value rows use prefix CmdID_C (CmdID_C_1 and so on for later
                        ' features) and take their references from text 725 in mode 0. CompCount
                        ' and RefCount1 advance with them.
                        If OutputRefValue = True Then

                            DimPrefix = CmdID & "_C"
                            S = Trim(Cmd.GetText(3, n1))
                            If RefPatternMode = 0 Then
                                For l1 = 1 To 100
                                    If Cmd.GetText(725, l1) = "" Then Exit For
                                    S = S & "-" & Trim(Cmd.GetText(725, l1))
                                Next l1
                            End If
                            If RefPatternMode = 1 Then
                                RefText = ""
                                For l1 = 1 To 100
                                    L = Trim(Cmd.GetText(703, l1))
                                    If L = "" Then Exit For
                                    RefText = RefText & L & " - "
                                Next l1
                                If RefText <> "" Then
                                    RefText = " (" & Left(RefText, Len(RefText) - 3) & ")"
                                End If
                                S = S + RefText
                            End If
                            If n1 > 1 Then DimPrefix = DimPrefix & "_" & (n1 - 1)

                            CompCount += 1

                            Temp = Cmd.GetFieldValue(708, 0)
                            DimXNom = Format(CDbl(Cmd.GetFieldValue(771, CompCount)), "0.000000")
                            DimXMim = Format(CDbl(Cmd.GetFieldValue(772, CompCount)), "0.000000")
                            ' The bonus for these rows comes from field 669, indexed by CompCount,
                            ' and is added into the upper limit as for the main row.
                            Bonus = Format(CDbl(Cmd.GetFieldValue(669, CompCount)), "0.000000")

                            DimSuccess = IncrementTPNodes(DimPrefix, True, False)
                            CurTPNode = TPNode
                            CurTPNodeRef = TPNodeRef

                            DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, "0", DimXNom, DimXMim + Bonus, Bonus, "0", CnID, AssignCriticity(), DimComment, OutputMode, CurTPNode, CurTPNodeRef)
                            Count1 += 1

                            ' These reference rows read the second block that starts after
                            ' RefCount1, using the same m1 per feature as the main block.
                            For l1 = 1 To m1
                                RefCount1 += 1
                                DimNom = Format(CDbl(Cmd.GetFieldValue(691, RefCount1)), "0.000000")
                                DimXNom = Format(CDbl(Cmd.GetFieldValue(692, RefCount1)), "0.000000")
                                Temp = Cmd.GetText(690, RefCount1)
                                DimSuccess = IncrementTPNodes(DimPrefix, False, True)
                                CurTPNode = TPNode
                                CurTPNodeRef = TPNodeRef
                                DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, DimNom, DimXNom, "0", "0", "0", CnID, AssignCriticity(), DimComment, OutputMode, CurTPNode, CurTPNodeRef)
                                Count1 += 1

                            Next l1

                        End If

                        ' Comment rows use prefix CmdID_L and are written only when the
                        ' reference-value option is off. They read the same CompCount and
                        ' RefCount1 lists the reference-value rows would have used.
                        If OutputComment = True And OutputRefValue = False Then

                            DimPrefix = CmdID & "_L"
                            S = Trim(Cmd.GetText(3, n1))
                            If RefPatternMode = 0 Then
                                For l1 = 1 To 100
                                    If Cmd.GetText(725, l1) = "" Then Exit For
                                    S = S & "-" & Cmd.GetText(725, l1)
                                Next l1
                            End If
                            If RefPatternMode = 1 Then
                                RefText = ""
                                For l1 = 1 To 100
                                    L = Trim(Cmd.GetText(703, l1))
                                    If L = "" Then Exit For
                                    RefText = RefText & L & " - "
                                Next l1
                                If RefText <> "" Then
                                    RefText = " (" & Left(RefText, Len(RefText) - 3) & ")"
                                End If
                                S = S + RefText
                            End If
                            If n1 > 1 Then DimPrefix = DimPrefix & "_" & (n1 - 1)

                            CompCount += 1

                            Temp = Cmd.GetFieldValue(708, 0)
                            DimXNom = Format(CDbl(Cmd.GetFieldValue(771, CompCount)), "0.000000")
                            DimXMim = Format(CDbl(Cmd.GetFieldValue(772, CompCount)), "0.000000")
                            Bonus = Format(CDbl(Cmd.GetFieldValue(669, CompCount)), "0.000000")

                            DimSuccess = IncrementTPNodes(DimPrefix, True, False)
                            CurTPNode = TPNode
                            CurTPNodeRef = TPNodeRef

                            DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, "0", DimXNom, DimXMim + Bonus, Bonus, "0", CnID, AssignCriticity(), DimComment, OutputMode, CurTPNode, CurTPNodeRef)
                            Count1 += 1

                            For l1 = 1 To m1
                                RefCount1 += 1
                                DimNom = Format(CDbl(Cmd.GetFieldValue(691, RefCount1)), "0.000000")
                                DimXNom = Format(CDbl(Cmd.GetFieldValue(692, RefCount1)), "0.000000")
                                Temp = Cmd.GetText(690, RefCount1)
                                DimSuccess = IncrementTPNodes(DimPrefix, False, True)
                                CurTPNode = TPNode
                                CurTPNodeRef = TPNodeRef
                                DimSuccess = AddDim(DimPrefix, S, Temp, DimCmdType, DimNom, DimXNom, "0", "0", "0", CnID, AssignCriticity(), DimComment, OutputMode, CurTPNode, CurTPNodeRef)
                                Count1 += 1

                            Next l1

                        End If

                        ' When another feature follows, iSelUsed drops by one for each row this
                        ' feature added, the same as subtracting Count1. Count1 then starts again
                        ' at 0. The last feature leaves iSelUsed unchanged.
                        If Cmd.GetText(3, n1 + 1) <> "" Then
                            For l1 = 1 To Count1
                                iSelUsed -= 1
                            Next l1
                            Count1 = 0
                        End If

                    Next n1

                End If


            End If

        Next Count

        ' The program's full name is added as the last trace field with an empty name column,
        ' after any trace fields taken from commands.
        TFCount += 1
        TFName(TFCount) = ""
        TFMessage(TFCount) = "FileName"
        TFValue(TFCount) = Prg.FullName

        ' Opening in Output mode creates the file or truncates an existing one. The file handle
        ' from FreeFile is released only by FileClose at the end.
        FF = FreeFile()
        FileOpen(FF, Tempfn, OpenMode.Output)
        ' Print writes no line break of its own, so every record ends with an explicit vbCrLf.
        Print(FF, "#TRACEFIELDS" & vbCrLf)

        ' Trace fields are written as "name;message;value", in the order they were collected.
        For i = 1 To TFCount
            Print(FF, TFName(i) & ";" & TFMessage(i) & ";" & TFValue(i) & vbCrLf)
        Next

        Print(FF, "#DIMENSIONS" & vbCrLf)

        For i = 1 To DimCount
            ' Only rows whose mode is 1 or 3 are printed; other rows stay in the arrays but do not
            ' reach the file.
            If DimRepMode(i) = 1 Or DimRepMode(i) = 3 Then
                If WithNodes Then
                    ' A semicolon inside a comment is replaced by a colon, because the semicolon
                    ' separates the columns. The replacement is stored back into DimComments.
                    If DimComments(i).Contains(";") Then DimComments(i) = Replace(DimComments(i), ";", ":")
                    ' Column order is name, axis, description, nominal, upper limit, bonus, lower
                    ' limit, measured, command type, FCF type, criticity, comment, mode, TP node
                    ' and node reference.
                    Print(FF, DimNames(i) & ";" & DimAxes(i) & ";" & DimDescrs(i) & ";" & DimNoms(i) & ";" & DimUTs(i) & ";" & DimBonuses(i) & ";" & DimLTs(i) & ";" & DimMeas(i) & ";" & DimPCDCmdType(i) & ";" & DimFCFType(i) & ";" & DimCriticity(i) & ";" & DimComments(i) & ";" & DimRepMode(i) & ";" & DimTPNodes(i) & ";" & DimTPNodeRefs(i) & vbCrLf)
                Else
                    If DimComments(i).Contains(";") Then DimComments(i) = Replace(DimComments(i), ";", ":")
                    ' Without nodes, the same thirteen columns are written followed by a fixed
                    ' "0;0", so both layouts keep fifteen columns.
                    Print(FF, DimNames(i) & ";" & DimAxes(i) & ";" & DimDescrs(i) & ";" & DimNoms(i) & ";" & DimUTs(i) & ";" & DimBonuses(i) & ";" & DimLTs(i) & ";" & DimMeas(i) & ";" & DimPCDCmdType(i) & ";" & DimFCFType(i) & ";" & DimCriticity(i) & ";" & DimComments(i) & ";" & DimRepMode(i) & ";0;0" & vbCrLf)
                End If
            End If
        Next

        FileClose(FF)

        ' The application window is shown again only when this method hid it at the start.
        If MakeInvisible = True Then
            App.visible = True
        End If
    End Sub

End Class
