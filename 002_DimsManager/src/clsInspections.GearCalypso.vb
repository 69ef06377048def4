' Builds clsInspection records from measurement report files and appends them to the shared
' mInspections list, which must already hold a list before either loader runs.
' LoadInspectionFromPCDgear reads XML report pages at fixed table positions through GetValueFrom.
' It passes each cell to AddGearDim, which keeps only numeric cells and scales them by a divider.
' LoadCalypso splits a tab-separated header file and its paired characteristics file into lines
' and fields. Both loaders add Date, Time and Timestamp trace fields, then fill in dimensions row
' by row.
Imports System.Xml
Imports Newtonsoft.Json
Imports System.Text

Partial Public Class clsInspections
    ''' <summary>
    ''' Shared by both loaders. LoadInspectionFromPCDgear appends only after all parsing succeeds.
    ''' LoadCalypso appends before parsing, so an exception there leaves a partly filled inspection
    ''' listed.
    ''' </summary>
    Private mInspections As List(Of clsInspection)

    ''' <summary>
    ''' TFImport and TFLegend are pipe-separated lists read by the same position. TFImport needs at
    ''' least six entries, and TFLegend needs an entry at every position flagged "1". FilePH feeds
    ''' the import rows and the tolerance tables, and FileIndP feeds the remaining tables. A missing
    ''' file only leaves its values out. Divider scales the measured values and tolerances read as
    ''' text; the range tables below use 1 instead.
    ''' </summary>
    Public Function LoadInspectionFromPCDgear(ByVal InspID As String, ByVal FilePH As String, ByVal FileAdjP As String, ByVal FileIndP As String, ByVal Divider As Double, ByVal TFImport As String, ByVal TFLegend As String)
        Dim myVals As String() = TFImport.Split("|")
        Dim myKeys As String() = TFLegend.Split("|")

        'New inspection with InspDate
        Dim myInsp As New clsInspection
        myInsp.InspDate = Now
        myInsp.InspId = InspID

        'TraceField PartName
        Dim myTF As New clsTraceField
        myTF.KField = ""
        myTF.Name = "PartName"
        myTF.Value = "Gear"
        myInsp.TraceFields.Add(myTF)

        'TraceField Insp_Date
        Dim myTF_Date As New clsTraceField
        myTF_Date.Name = "Date"
        myTF_Date.Value = Format(Now, "yyyy/MM/dd")
        myTF_Date.KField = ""
        myInsp.TraceFields.Add(myTF_Date)

        'TraceField Insp_Time
        Dim myTF_Time As New clsTraceField
        myTF_Time.Name = "Time"
        myTF_Time.Value = Format(Now, "HH:mm:ss")
        myTF_Time.KField = ""
        myInsp.TraceFields.Add(myTF_Time)

        'TraceField Insp_Timestamp
        Dim myTF_TimeStamp As New clsTraceField
        myTF_TimeStamp.Name = "Timestamp"
        myTF_TimeStamp.Value = Format(Now, "yyyy/MM/dd HH:mm:ss")
        myTF_TimeStamp.KField = ""
        myInsp.TraceFields.Add(myTF_TimeStamp)


        'Elementary dimensions
        If My.Computer.FileSystem.FileExists(FilePH) Then
            Dim myDocPH As New XmlDocument
            myDocPH.Load(FilePH)

            ' Only the first FrameShapeCollection is used. If none matches, myPHnodes(0) is
            ' Nothing and the next access throws.
            Dim myPHnodes As XmlNodeList = myDocPH.SelectNodes("/Root/Page/Shapes/FrameShapeCollection")

            ' The fixed child indexes follow one report layout. If the layout differs, Item
            ' returns Nothing and the next ChildNodes access throws, ending the load before the
            ' inspection is listed.
            Dim myNomNode As XmlNode = myPHnodes(0).ChildNodes.Item(16).ChildNodes.Item(7).ChildNodes.Item(0).ChildNodes.Item(5)
            Dim KDim1 As String = GetValueFrom(myNomNode, 0, 0)
            Dim ValDim1 As String = GetValueFrom(myNomNode, 0, 2)

            ' Rows 0 to 5 map to the first six flags. For each flag equal to "1", column 0 gives
            ' the trace field name and column 2 its value. Example: TFImport "1|0|0|1|0|0" imports
            ' rows 0 and 3 with keys TFLegend(0) and TFLegend(3).
            For l As Int16 = 0 To 5
                If myVals(l) = "1" Then
                    KDim1 = GetValueFrom(myNomNode, l, 0)
                    ValDim1 = GetValueFrom(myNomNode, l, 2)

                    Dim myTFDim1 As New clsTraceField
                    myTFDim1.Name = KDim1
                    myTFDim1.Value = ValDim1
                    myTFDim1.KField = myKeys(l)
                    myInsp.TraceFields.Add(myTFDim1)
                End If
            Next
        End If

        'DIMENSIONS

        'Radial PH
        If My.Computer.FileSystem.FileExists(FilePH) Then
            ' FilePH is loaded again for the dimension tables; nothing from the block above is
            ' reused.
            Dim myDocPH As New XmlDocument
            myDocPH.Load(FilePH)

            Dim myPHnodes As XmlNodeList = myDocPH.SelectNodes("/Root/Page/Shapes/FrameShapeCollection")

            ' In the table at child 18, rows 0 to 2 each hold one characteristic. Column 10 holds
            ' its tolerance, columns 7, 5, 3, 1 hold the left values named _1 to _4, and columns
            ' 13, 15, 17, 19 hold the right ones.
            Dim myNomNode As XmlNode = myPHnodes(0).ChildNodes.Item(18).ChildNodes.Item(7).ChildNodes.Item(0).ChildNodes.Item(5)

            Dim FeatName As String = ""
            ' The tolerance cell must exist: GetValueFrom returns Nothing for a missing cell, and
            ' Replace then throws. Example: "±8" with Divider 1000 gives LT 0.008.
            Dim ala As String = GetValueFrom(myNomNode, 0, 10).Replace("±", "")
            Dim LT As Double
            ' If the text is not numeric, LT keeps its earlier value, so a row inherits the
            ' tolerance of the row read before it. For the first row that value is 0.
            If IsNumeric(ala) Then LT = ala / Divider

            ' The fHa names get a symmetric band of +LT and -LT around nominal 0. The FA and ffA
            ' rows below use LT as the upper limit and 0 as the lower.
            AddGearDim(myInsp, myNomNode, 0, 7, "fHa_L_1", "X", Divider, 0, LT, -LT)
            AddGearDim(myInsp, myNomNode, 0, 5, "fHa_L_2", "X", Divider, 0, LT, -LT)
            AddGearDim(myInsp, myNomNode, 0, 3, "fHa_L_3", "X", Divider, 0, LT, -LT)
            AddGearDim(myInsp, myNomNode, 0, 1, "fHa_L_4", "X", Divider, 0, LT, -LT)
            AddGearDim(myInsp, myNomNode, 0, 13, "fHa_R_1", "X", Divider, 0, LT, -LT)
            AddGearDim(myInsp, myNomNode, 0, 15, "fHa_R_2", "X", Divider, 0, LT, -LT)
            AddGearDim(myInsp, myNomNode, 0, 17, "fHa_R_3", "X", Divider, 0, LT, -LT)
            AddGearDim(myInsp, myNomNode, 0, 19, "fHa_R_4", "X", Divider, 0, LT, -LT)


            ala = GetValueFrom(myNomNode, 1, 10).Replace("±", "")
            If IsNumeric(ala) Then LT = ala / Divider

            AddGearDim(myInsp, myNomNode, 1, 7, "FA_L_1", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 1, 5, "FA_L_2", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 1, 3, "FA_L_3", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 1, 1, "FA_L_4", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 1, 13, "FA_R_1", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 1, 15, "FA_R_2", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 1, 17, "FA_R_3", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 1, 19, "FA_R_4", "X", Divider, 0, LT, 0)

            ala = GetValueFrom(myNomNode, 2, 10).Replace("±", "")
            If IsNumeric(ala) Then LT = ala / Divider

            AddGearDim(myInsp, myNomNode, 2, 7, "ffA_L_1", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 2, 5, "ffA_L_2", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 2, 3, "ffA_L_3", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 2, 1, "ffA_L_4", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 2, 13, "ffA_R_1", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 2, 15, "ffA_R_2", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 2, 17, "ffA_R_3", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 2, 19, "ffA_R_4", "X", Divider, 0, LT, 0)

            '---
            myNomNode = myPHnodes(0).ChildNodes.Item(6).ChildNodes.Item(7).ChildNodes.Item(0).ChildNodes.Item(5)

            ala = GetValueFrom(myNomNode, 0, 10).Replace("±", "")
            If IsNumeric(ala) Then LT = ala / Divider

            AddGearDim(myInsp, myNomNode, 0, 7, "fHb_L_1", "X", Divider, 0, LT, -LT)
            AddGearDim(myInsp, myNomNode, 0, 5, "fHb_L_2", "X", Divider, 0, LT, -LT)
            AddGearDim(myInsp, myNomNode, 0, 3, "fHb_L_3", "X", Divider, 0, LT, -LT)
            AddGearDim(myInsp, myNomNode, 0, 1, "fHb_L_4", "X", Divider, 0, LT, -LT)
            AddGearDim(myInsp, myNomNode, 0, 13, "fHb_R_1", "X", Divider, 0, LT, -LT)
            AddGearDim(myInsp, myNomNode, 0, 15, "fHb_R_2", "X", Divider, 0, LT, -LT)
            AddGearDim(myInsp, myNomNode, 0, 17, "fHb_R_3", "X", Divider, 0, LT, -LT)
            AddGearDim(myInsp, myNomNode, 0, 19, "fHb_R_4", "X", Divider, 0, LT, -LT)


            ala = GetValueFrom(myNomNode, 1, 10).Replace("±", "")
            If IsNumeric(ala) Then LT = ala / Divider

            AddGearDim(myInsp, myNomNode, 1, 7, "FB_L_1", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 1, 5, "FB_L_2", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 1, 3, "FB_L_3", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 1, 1, "FB_L_4", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 1, 13, "FB_R_1", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 1, 15, "FB_R_2", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 1, 17, "FB_R_3", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 1, 19, "FB_R_4", "X", Divider, 0, LT, 0)


            ala = GetValueFrom(myNomNode, 2, 10).Replace("±", "")
            If IsNumeric(ala) Then LT = ala / Divider

            AddGearDim(myInsp, myNomNode, 2, 7, "ffB_L_1", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 2, 5, "ffB_L_2", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 2, 3, "ffB_L_3", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 2, 1, "ffB_L_4", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 2, 13, "ffB_R_1", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 2, 15, "ffB_R_2", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 2, 17, "ffB_R_3", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 2, 19, "ffB_R_4", "X", Divider, 0, LT, 0)


        End If

        If My.Computer.FileSystem.FileExists(FileIndP) Then
            Dim myDocPH As New XmlDocument
            myDocPH.Load(FileIndP)

            Dim myPHnodes As XmlNodeList = myDocPH.SelectNodes("/Root/Page/Shapes/FrameShapeCollection")

            Dim myNomNode As XmlNode = myPHnodes(0).ChildNodes.Item(12).ChildNodes.Item(7).ChildNodes.Item(0).ChildNodes.Item(5)

            Dim valtxt As String = GetValueFrom(myNomNode, 0, 2)

            ' In the table at child 16, column 6 holds the tolerance, column 2 the left value and
            ' column 9 the right one. Only rows 0, 1 and 3 are read.
            myNomNode = myPHnodes(0).ChildNodes.Item(16).ChildNodes.Item(7).ChildNodes.Item(0).ChildNodes.Item(5)

            Dim FeatName As String = ""
            Dim ala As String = GetValueFrom(myNomNode, 0, 6).Replace("±", "")
            Dim LT As Double
            ' As above, a non-numeric tolerance leaves LT at its previous value.
            If IsNumeric(ala) Then LT = ala / Divider


            AddGearDim(myInsp, myNomNode, 0, 2, "fp_single_L", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 0, 9, "fp_single_R", "X", Divider, 0, LT, 0)

            ala = GetValueFrom(myNomNode, 1, 6).Replace("±", "")
            If IsNumeric(ala) Then LT = ala / Divider
            AddGearDim(myInsp, myNomNode, 1, 2, "Fp_cumulative_L", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 1, 9, "Fp_cumulative_R", "X", Divider, 0, LT, 0)

            ala = GetValueFrom(myNomNode, 3, 6).Replace("±", "")
            If IsNumeric(ala) Then LT = ala / Divider
            AddGearDim(myInsp, myNomNode, 3, 2, "fu_adj_L", "X", Divider, 0, LT, 0)
            AddGearDim(myInsp, myNomNode, 3, 9, "fu_adj_R", "X", Divider, 0, LT, 0)


            '...rang...

            myNomNode = myPHnodes(0).ChildNodes.Item(2).ChildNodes.Item(7).ChildNodes.Item(0).ChildNodes.Item(5)


            ' Column 1 of each row holds a pair of limits in parentheses; stripping the brackets
            ' and splitting on the comma gives both limits. Example: "(10.2,10.0)" gives val1 10.2
            ' and val2 10.0. A pair written with decimal commas splits into more than two parts
            ' and that row is skipped.
            Dim valrang As String = GetValueFrom(myNomNode, 0, 1).Replace("(", "").Replace(")", "")
            Dim val1 As Double
            Dim val2 As Double

            If valrang.Split(",").Count = 2 Then
                ' The implicit String-to-Double conversion follows the current culture. A part
                ' that does not convert throws, ending the load before the inspection is listed.
                val1 = valrang.Split(",")(0)
                val2 = valrang.Split(",")(1)
                ' Half the span from val2 to val1, so val1 is taken as the upper limit. With the
                ' example, the nominal is 10.1 and LT is 0.1, and +LT/-LT around the midpoint
                ' rebuilds 10.0 to 10.2.
                LT = 0.5 * (val1 - val2)

                ' Divider 1 stores these measurements as read, unlike the scaled tables above.
                ' Columns 6, 3 and 9 give the min, max and average values, all checked against the
                ' same band.
                AddGearDim(myInsp, myNomNode, 0, 6, "Mdk_min", "DXY", 1, (val1 + val2) / 2, LT, -LT)
                AddGearDim(myInsp, myNomNode, 0, 3, "Mdk_max", "DXY", 1, (val1 + val2) / 2, LT, -LT)
                AddGearDim(myInsp, myNomNode, 0, 9, "Mdk_avr", "DXY", 1, (val1 + val2) / 2, LT, -LT)
            End If

            valrang = GetValueFrom(myNomNode, 1, 1).Replace("(", "").Replace(")", "")

            If valrang.Split(",").Count = 2 Then
                val1 = valrang.Split(",")(0)
                val2 = valrang.Split(",")(1)
                LT = 0.5 * (val1 - val2)

                AddGearDim(myInsp, myNomNode, 1, 6, "WH_min", "DXY", 1, (val1 + val2) / 2, LT, -LT)
                AddGearDim(myInsp, myNomNode, 1, 3, "WH_max", "DXY", 1, (val1 + val2) / 2, LT, -LT)
                AddGearDim(myInsp, myNomNode, 1, 9, "WH_avr", "DXY", 1, (val1 + val2) / 2, LT, -LT)
            End If

            valrang = GetValueFrom(myNomNode, 2, 1).Replace("(", "").Replace(")", "")

            If valrang.Split(",").Count = 2 Then
                val1 = valrang.Split(",")(0)
                val2 = valrang.Split(",")(1)
                LT = 0.5 * (val1 - val2)

                AddGearDim(myInsp, myNomNode, 2, 6, "Sn_min", "DXY", 1, (val1 + val2) / 2, LT, -LT)
                AddGearDim(myInsp, myNomNode, 2, 3, "Sn_max", "DXY", 1, (val1 + val2) / 2, LT, -LT)
                AddGearDim(myInsp, myNomNode, 2, 9, "Sn_avr", "DXY", 1, (val1 + val2) / 2, LT, -LT)
            End If

            valrang = GetValueFrom(myNomNode, 3, 1).Replace("(", "").Replace(")", "")

            If valrang.Split(",").Count = 2 Then
                val1 = valrang.Split(",")(0)
                val2 = valrang.Split(",")(1)
                LT = 0.5 * (val1 - val2)

                ' Rows 3 and 4 use axis DM instead of DXY; otherwise they follow the rows above.
                AddGearDim(myInsp, myNomNode, 3, 6, "Da_min", "DM", 1, (val1 + val2) / 2, LT, -LT)
                AddGearDim(myInsp, myNomNode, 3, 3, "Da_max", "DM", 1, (val1 + val2) / 2, LT, -LT)
                AddGearDim(myInsp, myNomNode, 3, 9, "Da_avr", "DM", 1, (val1 + val2) / 2, LT, -LT)
            End If

            valrang = GetValueFrom(myNomNode, 4, 1).Replace("(", "").Replace(")", "")

            If valrang.Split(",").Count = 2 Then
                val1 = valrang.Split(",")(0)
                val2 = valrang.Split(",")(1)
                LT = 0.5 * (val1 - val2)

                AddGearDim(myInsp, myNomNode, 4, 6, "Df_min", "DM", 1, (val1 + val2) / 2, LT, -LT)
                AddGearDim(myInsp, myNomNode, 4, 3, "Df_max", "DM", 1, (val1 + val2) / 2, LT, -LT)
                AddGearDim(myInsp, myNomNode, 4, 9, "Df_avr", "DM", 1, (val1 + val2) / 2, LT, -LT)
            End If

        End If


        ' Reached only if nothing above threw, so a failed load lists no inspection.
        mInspections.Add(myInsp)
    End Function

    ''' <summary>
    ''' Scans the direct children of m_node for the first whose Row and Col attributes equal mRow
    ''' and mCol. From that cell it follows four FirstChild levels to a text field and returns the
    ''' Value attribute of that field's second child. Every child scanned before the match must
    ''' carry Row and Col attributes that convert to integers, or the lookup throws.
    ''' </summary>
    Private Function GetValueFrom(ByVal m_node As XmlNode, ByVal mRow As Integer, ByVal mCol As Integer) As String
        Dim nodelist As XmlNodeList = m_node.ChildNodes
        For Each m_node2 As XmlNode In nodelist
            Dim iRow As String = m_node2.Attributes.GetNamedItem("Row").Value
            Dim iCol As String = m_node2.Attributes.GetNamedItem("Col").Value
            ' And does not short-circuit, so both CInt conversions run for every child, even when
            ' the row already differs.
            If mRow = CInt(iRow) And mCol = CInt(iCol) Then
                '//Text string position
                If m_node2.FirstChild Is Nothing Then Return ""
                ' A cell found without the nested text path yields an empty string, which fails
                ' IsNumeric, so AddGearDim skips it. Nothing is returned only when no child has
                ' the requested Row and Col.
                If m_node2.FirstChild.FirstChild Is Nothing Then Return ""
                If m_node2.FirstChild.FirstChild.FirstChild Is Nothing Then Return ""
                If m_node2.FirstChild.FirstChild.FirstChild.FirstChild Is Nothing Then Return ""

                Try
                    Dim m_textField As XmlNode = m_node2.FirstChild.FirstChild.FirstChild.FirstChild
                    ' A missing second child or Value attribute is caught below and turns into "".
                    Dim iValue As String = m_textField.ChildNodes.Item(1).Attributes.GetNamedItem("Value").Value
                    Return iValue
                Catch ex As Exception
                    Return ""
                End Try

            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Adds one dimension only when the cell text is numeric; otherwise nothing is added, so the
    ''' dimension count varies with the report. Nom, UT and LT are stored as passed, already scaled
    ''' by the caller, while the measurement is divided here. Example: cell "12" with Divider 1000
    ''' gives Meas 0.012, and name fHa_L_1 with axis X gives FeatureName "fHa_L_1-X".
    ''' </summary>
    Public Sub AddGearDim(ByVal myInsp As clsInspection, ByVal main_node As XmlNode, ByVal myRow As Integer, ByVal myCol As Integer, ByVal DimName As String, ByVal DimAxis As String, ByVal Divider As Double, ByVal Nom As Double, ByVal UT As Double, ByVal LT As Double)
        Dim valtxt As String = GetValueFrom(main_node, myRow, myCol)

        If IsNumeric(valtxt) Then
            Dim myDim As New clsDimension
            myDim.Name = DimName
            myDim.Axis = DimAxis
            myDim.Nom = Nom
            myDim.UT = UT
            myDim.LT = LT
            myDim.Meas = valtxt / Divider
            myDim.FeatureName = DimName & "-" & DimAxis
            myDim.DimReference = DimName
            myInsp.Dimensions.Add(myDim)
        End If

    End Sub

    ''' <summary>
    ''' Reads a header file FN and its characteristics file into one inspection. Returns False if
    ''' either file is missing and True otherwise. HdrColumns lists 1-based header columns, matched
    ''' by position with HdrTFNames and HdrKFields. ChrColumns gives seven 1-based positions: name,
    ''' axis, nominal, upper tolerance, lower tolerance, measurement and reference.
    ''' </summary>
    Public Function LoadCalypso(ByVal InspID As String, ByVal FN As String, ByVal MoveFilesFolder As String, ByVal HdrColumns As String, ByVal HdrTFNames As String, ByVal HdrKFields As String, ByVal ChrColumns As String, ByVal ChrTFNames As String, ByVal ChrKFields As String)

        'New inspection with InspDate
        Dim myInsp As New clsInspection
        myInsp.InspDate = Now
        myInsp.InspId = InspID

        Dim filename_header As String = FN
        ' The characteristics path is FN upper-cased with "HDR.TXT" replaced by "CHR.TXT", so
        ' part_hdr.txt becomes PART_CHR.TXT. If FN lacks that suffix, the upper-cased FN itself is
        ' checked and read as the characteristics file.
        Dim filename_chars As String = FN.ToUpper.Replace("HDR.TXT", "CHR.TXT")

        If Not My.Computer.FileSystem.FileExists(filename_header) Then
            MsgBox("File " & filename_header & " does not exists!", MsgBoxStyle.Critical)
            Return False
        End If

        If Not My.Computer.FileSystem.FileExists(filename_chars) Then
            MsgBox("File " & filename_chars & " does not exists!", MsgBoxStyle.Critical)
            Return False
        End If

        ' Added before any parsing: a later exception escaping this method leaves this inspection
        ' listed with whatever was filled in so far.
        mInspections.Add(myInsp)

        Dim HdrColumns_Vec As String() = HdrColumns.Split("|")
        Dim HdrTFNames_Vec As String() = HdrTFNames.Split("|")
        Dim HdrTFNames_KVec As String() = HdrKFields.Split("|")

        Dim ChrColumns_Vec As String() = ChrColumns.Split("|")
        Dim ChrTFNames_Vec As String() = ChrTFNames.Split("|")
        Dim ChrTFNames_KVec As String() = ChrKFields.Split("|")


        ' ISO-8859-1 maps each byte to one character, so both files are read as single-byte text.
        Dim myLocalEncoding = System.Text.Encoding.GetEncoding("iso-8859-1")

        Dim HdrContent As String = My.Computer.FileSystem.ReadAllText(filename_header, myLocalEncoding)
        Dim CharContent As String = My.Computer.FileSystem.ReadAllText(filename_chars, myLocalEncoding)

        Dim FullCalypso As String = HdrContent & CharContent

        ' Lines split only on CRLF. A file with bare LF endings becomes one line, which yields no
        ' header trace fields or dimensions, and the date then falls back to Now.
        Dim CharArray As String() = CharContent.Split(New String() {vbCrLf}, StringSplitOptions.None)
        Dim HdrArray As String() = HdrContent.Split(New String() {vbCrLf}, StringSplitOptions.None)

        Dim RowProcessCount As Int32 = 0
        For Each line In HdrArray
            'Exit if END line
            If line.StartsWith("END") Then Exit For

            Dim line_feed As String() = line.Split(vbTab)

            RowProcessCount += 1
            ' Only the second line is used, and only if it has at least 68 characters; Count on a
            ' String counts characters, not fields. Columns are 1-based, so column 5 reads
            ' line_feed(4). A failing entry, such as a missing field, a non-numeric column or a
            ' shorter name list, is skipped on its own.
            If RowProcessCount = 2 And line.Count >= 68 Then
                For f As Integer = 1 To HdrColumns_Vec.Count
                    Try
                        Dim myTF As New clsTraceField
                        myTF.KField = HdrTFNames_KVec(f - 1)
                        myTF.Name = HdrTFNames_Vec(f - 1)
                        myTF.Value = line_feed(HdrColumns_Vec(f - 1) - 1)
                        myInsp.TraceFields.Add(myTF)

                    Catch ex As Exception

                    End Try

                Next
                Exit For
            End If
        Next

        Dim dia_img As String
        Dim hora_img As String
        Dim DateSTR As DateTime
        Try
            ' Fields 4 and 6 of the second header line hold the date and time. The date splits on
            ' "-" as year, month, day and the time on ":" as hour, minute, second. Any missing or
            ' out-of-range part falls back to the current time.
            dia_img = HdrArray(1).Split(vbTab)(4)
            hora_img = HdrArray(1).Split(vbTab)(6)
            DateSTR = New DateTime(dia_img.Split("-")(0), dia_img.Split("-")(1), dia_img.Split("-")(2), hora_img.Split(":")(0), hora_img.Split(":")(1), hora_img.Split(":")(2))
        Catch ex As Exception
            DateSTR = Now
        End Try


        'clsTraceField
        myInsp.InspDate = DateSTR


        'TraceField Insp_Date
        Dim myTF_Date As New clsTraceField
        myTF_Date.Name = "Date"
        myTF_Date.Value = Format(DateSTR, "yyyy/MM/dd")
        myTF_Date.KField = ""
        myInsp.TraceFields.Add(myTF_Date)

        'TraceField Insp_Time
        Dim myTF_Time As New clsTraceField
        myTF_Time.Name = "Time"
        myTF_Time.Value = Format(DateSTR, "HH:mm:ss")
        myTF_Time.KField = ""
        myInsp.TraceFields.Add(myTF_Time)

        'TraceField Insp_Timestamp
        Dim myTF_TimeStamp As New clsTraceField
        myTF_TimeStamp.Name = "Timestamp"
        myTF_TimeStamp.Value = Format(DateSTR, "yyyy/MM/dd HH:mm:ss")
        myTF_TimeStamp.KField = ""
        myInsp.TraceFields.Add(myTF_TimeStamp)

        'Dimensions
        Dim PosDimName As Double = ChrColumns_Vec(0) - 1
        ' ChrColumns needs seven numeric entries. These conversions run outside any Try, so a
        ' shorter or non-numeric list throws after the inspection was already added. The Double
        ' positions are converted back to integer indexes when used.
        Dim PosDimAxis As Double = ChrColumns_Vec(1) - 1
        Dim PosNominal As Double = ChrColumns_Vec(2) - 1
        Dim PosUT As Double = ChrColumns_Vec(3) - 1
        Dim PosLT As Double = ChrColumns_Vec(4) - 1
        Dim PosMeas As Double = ChrColumns_Vec(5) - 1
        Dim PosDimRef As Double = ChrColumns_Vec(6) - 1


        RowProcessCount = 0
        For Each line In CharArray
            'Exit if END line
            If line.StartsWith("END") Then Exit For

            Dim line_feed As String() = line.Split(vbTab)

            RowProcessCount += 1
            ' The first line is skipped as a column header, and lines under 10 characters are
            ' ignored.
            If RowProcessCount > 1 And line.Count >= 10 Then
                ' A failure on one line, such as a missing column or a value that does not
                ' convert, drops only that line.
                Try
                    '...Transform dms coordinates:
                    line_feed(PosNominal) = CalypsoDMS(line_feed(PosNominal))
                    line_feed(PosUT) = CalypsoDMS(line_feed(PosUT))
                    line_feed(PosLT) = CalypsoDMS(line_feed(PosLT))
                    line_feed(PosMeas) = CalypsoDMS(line_feed(PosMeas))

                    Dim myDim As New clsDimension
                    myDim.Name = line_feed(PosDimName)
                    myDim.FeatureName = line_feed(PosDimName)
                    myDim.Axis = line_feed(PosDimAxis)
                    myDim.Nom = String2Double(line_feed(PosNominal))
                    myDim.UT = String2Double(line_feed(PosUT))
                    myDim.LT = String2Double(line_feed(PosLT))
                    myDim.Meas = String2Double(line_feed(PosMeas))
                    myDim.DimReference = line_feed(PosDimRef)
                    ' K2009 is taken from the axis text, and Criticity is fixed at 2 for every
                    ' imported dimension.
                    myDim.K2009 = CalypsoK2009(myDim.Axis)
                    myDim.Criticity = 2
                    myInsp.Dimensions.Add(myDim)
                Catch ex As Exception

                End Try

            End If

        Next

        ' Returned even when no trace field or dimension was read; only a missing file returns
        ' False.
        Return True

    End Function

End Class
