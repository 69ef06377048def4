' Watches a measurement file and charts the trend of two chosen features. LoadFLRFile fills myDims
' from the path kept in My.Settings, lists the feature names of the first inspection in two lists
' and restores the saved selections; a two-second timer reloads the file when its write time
' grows. Picking a feature makes RefreshData or RefreshData2 copy its limits, gather its
' measurements from every inspection into graphX or graphX2, and group them by My.Settings.Sample.
' The line-chart paints draw at most MaxViewedItems + 1 points and count the ones outside the
' limits into the OOTCounter fields, which the ring charts then read. Mouse moves use pboxstep and
' offVal, which are set while painting, to turn a cursor position into a point index.
Imports DimsManager

Public Class frmMain


    ''' <summary>
    ''' Holds every inspection read from the file; RefreshData and RefreshData2 take limits from its
    ''' first inspection and measurements from all of them.
    ''' </summary>
    Public WithEvents myDims As New clsInspections
    Public LastModified As Date
    Public CurrentModified As Date
    ''' <summary>
    ''' Values for the feature picked in lstDims, copied from the first inspection by RefreshData
    ''' and drawn by pBoxX_Paint; they keep their old values if that inspection has no such feature.
    ''' </summary>
    Public Nom As Double
    Public USL As Double
    Public LSL As Double
    Public UT As Double
    Public LT As Double

    ''' <summary>
    ''' Same values for the feature picked in lstDims2, filled by RefreshData2 and drawn by
    ''' pBoxR_Paint.
    ''' </summary>
    Public Nom2 As Double
    Public USL2 As Double
    Public LSL2 As Double
    Public UT2 As Double
    Public LT2 As Double

    ''' <summary>
    ''' Raw measurements of the chosen feature, one per matching dimension, in inspection order.
    ''' </summary>
    Public measvals As New List(Of Double)
    Public measvals2 As New List(Of Double)

    ''' <summary>
    ''' Plotted values: the raw measurements when Sample is 1, otherwise the mean of each group of
    ''' Sample measurements.
    ''' </summary>
    Public graphX As New List(Of Double)
    Public graphX2 As New List(Of Double)

    ''' <summary>
    ''' Spread (max minus min) of each group, index-aligned with graphX and graphX2; the refresh
    ''' methods always add to both lists together, so their counts match.
    ''' </summary>
    Public graphR As New List(Of Double)
    Public graphR2 As New List(Of Double)

    Private mFont As New Font("Verdana", 8, FontStyle.Regular)
    Private mFontP As New Font("Verdana", 20, FontStyle.Bold)
    ''' <summary>
    ''' Horizontal pixel distance between points, saved by pBoxX_Paint and read by both mouse-move
    ''' handlers; it stays zero until that first paint.
    ''' </summary>
    Private pboxstep As Single

    ''' <summary>
    ''' One-based index of the first plotted point, written by the paint handlers; the mouse moves
    ''' subtract 1 to turn a screen slot into a list index.
    ''' </summary>
    Private offVal As Integer = 1
    Private offVal2 As Integer = 1
    ''' <summary>
    ''' List index under the cursor, set by the mouse moves; a paint draws a red dot and a vertical
    ''' line at the point whose index equals it.
    ''' </summary>
    Private mark As Integer
    Private mark2 As Integer
    ''' <summary>
    ''' Points above USL and below LSL among those drawn, recounted on every line-chart paint and
    ''' read by the ring charts for the out-of-limit share.
    ''' </summary>
    Private OOTCounterU As Integer
    Private OOTCounter2U As Integer
    Private OOTCounterL As Integer
    Private OOTCounter2L As Integer

    Private ttX As New ToolTip
    Private ttR As New ToolTip

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If My.Computer.FileSystem.FileExists(My.Settings.currentFLR) Then
            LoadFLRFile()
        End If

        ' Names.xml supplies feature descriptions for GetDescr; without it an empty table with the
        ' same two columns is built, so GetDescr finds a table and falls back to the feature name.
        If My.Computer.FileSystem.FileExists("Names.xml") Then
            DataSet2.ReadXml("Names.xml")
        Else
            InitDic()
        End If
    End Sub

    Private Sub InitDic()
        Dim dicTab As DataTable = DataSet2.Tables.Add("Dic")
        dicTab.Columns.Add("DimensionID")
        dicTab.Columns.Add("Description")
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        SelectFLR()
        LoadFLRFile()
    End Sub

    Private Sub OpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click
        SelectFLR()
        LoadFLRFile()
    End Sub

    ''' <summary>
    ''' On cancel the saved path stays unchanged, so the LoadFLRFile call that follows just reloads
    ''' the current file.
    ''' </summary>
    Private Sub SelectFLR()
        OpenFileDialog1.Filter = "FLR Files *.flr|*.flr|All files *.*|*.*"
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' Saving at once keeps the path for the next start, where frmMain_Load reopens the file.
        My.Settings.currentFLR = OpenFileDialog1.FileName
        My.Settings.Save()

    End Sub

    Private Sub LoadFLRFile()

        ' The timer is stopped so a tick cannot start a second reload while this one runs. It is
        ' restarted when the load ends.
        Timer1.Stop()

        myDims.Inspections.Clear()
        myDims.LoadFLR("Insp", My.Settings.currentFLR, StrDup(19, "|"), StrDup(19, "|"))

        If myDims.Inspections.Count = 0 Then
            MsgBox("No measurements loaded!", MsgBoxStyle.Exclamation)
            ' The lists of a former file go, as their dimensions are no longer loaded.
            lstDims.Items.Clear()
            lstDims2.Items.Clear()
            ' A chosen file stays watched, so measurements written to it later are loaded.
            If My.Settings.currentFLR <> "" Then
                LastModified = System.IO.File.GetLastWriteTime(My.Settings.currentFLR)
                Timer1.Start()
            End If
            Exit Sub
        End If

        ' Stored before the timer restarts, so Timer1_Tick reloads only on a later write.
        LastModified = System.IO.File.GetLastWriteTime(My.Settings.currentFLR)

        myDims.CalcDev(-1)
        myDims.CalcSL(-1)
        myDims.CalcOOT(-1)

        myDims.ASCIIGraph(-1, 3)

        lstDims.Items.Clear()
        lstDims2.Items.Clear()

        ' Only the first inspection's dimensions set the list contents; a feature that appears
        ' only in later inspections can't be picked.
        Dim firstInsp As clsInspection = myDims.Inspections(0)

        For Each d As clsDimension In firstInsp.Dimensions
            lstDims.Items.Add(d.FeatureName)
            lstDims2.Items.Add(d.FeatureName)
        Next

        Dim lC As Integer = lstDims.Items.Count
        ' Setting SelectedIndex on the freshly cleared lists raises SelectedIndexChanged, which
        ' runs RefreshData or RefreshData2, so the charts follow the reloaded data. When a saved
        ' name is not found, that list stays unselected and its chart keeps its former data.
        For ixDim As Integer = 0 To lC - 1

            If lstDims.Items(ixDim).ToString = My.Settings.currentFeature Then
                lstDims.SelectedIndex = ixDim
            End If

            If lstDims2.Items(ixDim).ToString = My.Settings.currentFeature2 Then
                lstDims2.SelectedIndex = ixDim
            End If

        Next

        UpdateInfo()

        ' The file's write time is polled every 2000 ms through Timer1_Tick.
        Timer1.Interval = 2000
        Timer1.Start()

    End Sub

    Private Sub UpdateInfo()
        labInfo.Text = My.Settings.currentFLR & " (" & myDims.Inspections.Count & " ispezioni)"
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Me.Close()
    End Sub

    Private Sub EsciToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsciToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub pBoxX_MouseMove(sender As Object, e As MouseEventArgs) Handles pBoxX.MouseMove

        Dim pointClosest As Integer

        ' pboxstep is zero until pBoxX has been painted, and the division below needs a step.
        If pboxstep = 0 Then Exit Sub

        ' Assigning to an Integer rounds to the nearest slot; 40 matches the left margin used when
        ' painting. Example: width 480 and MaxViewedItems 20 give a step of 20, so e.X = 100 gives
        ' (100 - 40) / 20 = 3.
        pointClosest = (e.X - 40) / pboxstep
        ' Shifts the slot by the first plotted index. With 30 points and MaxViewedItems 20, offVal
        ' is 10, so slot 3 becomes index 12 and the tooltip shows point 13.
        pointClosest = pointClosest + (offVal - 1)

        ' mark is set even outside the data range; then no drawn point matches it and no highlight
        ' appears.
        mark = pointClosest

        pBoxX.Invalidate()


        ' The tooltip shows the value, its deviation from the nominal and its one-based position.
        If (pointClosest >= 0) And (pointClosest <= graphX.Count - 1) Then
            ttX.SetToolTip(Me.pBoxX, Format(graphX(pointClosest), "0.000") & " " & Format(graphX(pointClosest) - Nom, "0.000") & " (" & pointClosest + 1 & ")")
        End If


    End Sub

    Private Sub pBoxR_MouseMove(sender As Object, e As MouseEventArgs) Handles pBoxR.MouseMove

        Dim pointClosest As Integer

        If pboxstep = 0 Then Exit Sub

        ' pBoxR_Paint computes its step from pBoxX's width and stores none, so pboxstep gives the
        ' same slot width here.
        pointClosest = (e.X - 40) / pboxstep
        pointClosest = pointClosest + (offVal2 - 1)

        mark2 = pointClosest

        pBoxR.Invalidate()

        If (pointClosest >= 0) And (pointClosest <= graphX2.Count - 1) Then
            ttR.SetToolTip(Me.pBoxR, Format(graphX2(pointClosest), "0.000") & " " & Format(graphX2(pointClosest) - Nom2, "0.000") & " (" & pointClosest + 1 & ")")
        End If

    End Sub

    ''' <summary>
    ''' Draws a ring with the in-limit share for the first feature, using the OOTCounterL and
    ''' OOTCounterU values left by the last pBoxX_Paint.
    ''' </summary>
    Private Sub pBoxXX_Paint(sender As Object, e As PaintEventArgs) Handles pBoxXX.Paint

        Dim mGraphics As Graphics = e.Graphics

        If graphX.Count = 0 Then

            mGraphics.Clear(Color.White)

            Exit Sub

        End If

        mGraphics.Clear(Color.White)
        mGraphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        Dim W As Single
        Dim H As Single
        Dim Rect As Single
        Dim ppOffX As Single
        Dim ppOffY As Single

        W = pBoxXX.Width
        H = pBoxXX.Height

        ' The pie's diameter is the box width less 10 px on each side, and the pie is centered
        ' vertically.
        Rect = W - 20
        ppOffX = 10
        ppOffY = (H - (Rect)) / 2

        Dim GraphCount As Integer

        ' With more points than MaxViewedItems, the line chart draws MaxViewedItems + 1 of them,
        ' so the share is taken over the same points the counters cover.
        If graphX.Count > My.Settings.MaxViewedItems Then
            GraphCount = My.Settings.MaxViewedItems + 1
        Else
            GraphCount = graphX.Count
        End If


        ' Example: 3 out-of-limit points among 21 shown give sA of about 51.4 degrees in red and
        ' sB of about 308.6 in green, labeled 86%.
        Dim sA As Single = 360 * ((OOTCounterL + OOTCounterU) / GraphCount)
        Dim sB As Single = 360 - sA

        mGraphics.FillPie(Brushes.Green, ppOffX, ppOffY, Rect, Rect, 0, sB) 'ok
        mGraphics.FillPie(Brushes.Red, ppOffX, ppOffY, Rect, Rect, sB, sA) 'ko

        ' A white disc inset 30 px on each side hollows the pie into a ring that holds the
        ' centered percentage.
        mGraphics.FillPie(Brushes.White, ppOffX + 30, ppOffY + 30, Rect - 60, Rect - 60, 0, 360)

        Dim s As String

        s = Format(sB / 360 * 100, "0") & "%"
        mGraphics.DrawString(s, mFontP, Brushes.Black, W / 2 - mGraphics.MeasureString(s, mFontP).Width / 2, H / 2 - mGraphics.MeasureString(s, mFontP).Height / 2)

    End Sub

    Private Sub pBoxRR_Paint(sender As Object, e As PaintEventArgs) Handles pBoxRR.Paint

        Dim mGraphics As Graphics = e.Graphics

        ' Works like pBoxXX_Paint for the second feature with the OOTCounter2 counts; graphR2
        ' always has as many items as graphX2, so either list serves for the empty test.
        If graphR2.Count = 0 Then

            mGraphics.Clear(Color.White)

            Exit Sub

        End If

        mGraphics.Clear(Color.White)
        mGraphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        Dim W As Single
        Dim H As Single
        Dim Rect As Single
        Dim ppOffX As Single
        Dim ppOffY As Single

        W = pBoxRR.Width
        H = pBoxRR.Height

        Rect = W - 20
        ppOffX = 10
        ppOffY = (H - (Rect)) / 2

        Dim GraphCount As Integer

        If graphX2.Count > My.Settings.MaxViewedItems Then
            GraphCount = My.Settings.MaxViewedItems + 1
        Else
            GraphCount = graphX2.Count
        End If


        Dim sA As Single = 360 * ((OOTCounter2L + OOTCounter2U) / GraphCount)
        Dim sB As Single = 360 - sA

        mGraphics.FillPie(Brushes.Green, ppOffX, ppOffY, Rect, Rect, 0, sB) 'ok
        mGraphics.FillPie(Brushes.Red, ppOffX, ppOffY, Rect, Rect, sB, sA) 'ko

        mGraphics.FillPie(Brushes.White, ppOffX + 30, ppOffY + 30, Rect - 60, Rect - 60, 0, 360)

        Dim s As String

        s = Format(sB / 360 * 100, "0") & "%"
        mGraphics.DrawString(s, mFontP, Brushes.Black, W / 2 - mGraphics.MeasureString(s, mFontP).Width / 2, H / 2 - mGraphics.MeasureString(s, mFontP).Height / 2)

    End Sub

    Private Sub DataBaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DataBaseToolStripMenuItem.Click
        frmSettings.ShowDialog()
    End Sub

    ''' <summary>
    ''' A reload happens only when the file's write time is later than at the last load.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        CurrentModified = System.IO.File.GetLastWriteTime(My.Settings.currentFLR)

        If CurrentModified > LastModified Then
            LoadFLRFile()
        End If

    End Sub

    Private Sub pBoxX_Paint(sender As Object, e As PaintEventArgs) Handles pBoxX.Paint

        Dim mGraphics As Graphics = e.Graphics

        If graphX.Count = 0 Then

            mGraphics.Clear(Color.White)

            Exit Sub

        End If

        Dim W As Single
        Dim H As Single
        Dim ppOffX As Single
        Dim [step] As Single

        W = pBoxX.Width
        H = pBoxX.Height

        ppOffX = 40

        ' MaxViewedItems intervals span the width between the 40 px margins, so MaxViewedItems + 1
        ' points fit. Example: width 480 and 20 items give 20 px.
        [step] = (W - (2 * ppOffX)) / My.Settings.MaxViewedItems

        pboxstep = [step]

        Dim xCnt1 As Integer = 1
        Dim xCnt2 As Integer = 1

        ' With more points than MaxViewedItems, only the newest MaxViewedItems + 1 are shown.
        ' Example: 30 points and 20 items give xCnt1 = 10, so indices 9 to 29 are drawn.
        If graphX.Count > My.Settings.MaxViewedItems Then
            xCnt1 = graphX.Count - My.Settings.MaxViewedItems
            xCnt2 = graphX.Count
        Else
            xCnt1 = 1
            xCnt2 = graphX.Count
        End If

        ' offVal is the one-based first shown index, which the mouse-move mapping adds back.
        offVal = xCnt1

        Dim avg As Double = (USL + LSL) / 2
        Dim range As Double = USL - LSL
        Dim ppA As Single

        ' The limit band takes a third of the height, centered on the mid-line where avg sits.
        ' Example: USL 10.2, LSL 9.8 and H 300 give 250 px per unit and a band from y 100 to y
        ' 200. A zero range falls back to H / 15 px per unit.
        If range <> 0 Then
            ppA = H / (range * 3)
        Else
            ppA = H / 15
        End If


        'draw axis
        mGraphics.Clear(Color.White)
        mGraphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        mGraphics.DrawLine(Pens.LightGray, ppOffX, H / 2, W - ppOffX, H / 2)

        'trendline
        Dim ppMaxPosY As Single = (H / 2) - ((range) / 2 * ppA)
        Dim ppMinPosY As Single = (H / 2) + ((range) / 2 * ppA)

        mGraphics.DrawLine(Pens.Green, ppOffX, ppMaxPosY, W - ppOffX, ppMaxPosY)
        mGraphics.DrawLine(Pens.Green, ppOffX, ppMinPosY, W - ppOffX, ppMinPosY)

        'nominal
        Dim ppNomPosY As Single = ppMinPosY - ((Nom - LSL) * ppA)

        mGraphics.DrawLine(Pens.Black, ppOffX, ppNomPosY, W - ppOffX, ppNomPosY)


        'graph
        Dim aPath As New Drawing2D.GraphicsPath
        Dim ixCount As Integer = 0

        ' The counters restart on each paint because they describe only the points drawn now.
        OOTCounterL = 0
        OOTCounterU = 0

        Dim p1X As Single
        Dim p2X As Single, p1Y As Single, p2Y As Single

        Dim ix As Integer
        ' Each pass draws the segment from point ix to ix + 1 and the circle at ix; the final
        ' point starts no segment, so it is handled after the loop.
        For ix = xCnt1 - 1 To xCnt2 - 2 'draw a line centered in a circle
            p1X = ppOffX + (ixCount * [step])
            p1Y = (H / 2) - (((graphX(ix) - avg) * ppA))

            p2X = ppOffX + ((ixCount + 1) * [step])
            p2Y = (H / 2) - (((graphX(ix + 1) - avg) * ppA))

            aPath.AddLine(p1X, p1Y, p2X, p2Y)
            ixCount = ixCount + 1

            mGraphics.DrawArc(Pens.Blue, p1X - 2, p1Y - 2, 4, 4, 0, 360) 'draw circle

            If ix = mark Then 'draw selected pointer and line
                mGraphics.DrawLine(Pens.LightGray, p1X, p1Y - 1000, p1X, p1Y + 1000)
                mGraphics.FillEllipse(Brushes.Red, p1X - 4, p1Y - 4, 8, 8)
            End If

            If graphX(ix) > USL Then
                OOTCounterU = OOTCounterU + 1
            End If

            If graphX(ix) < LSL Then
                OOTCounterL = OOTCounterL + 1
            End If

        Next

        ' After the For loop, ix holds xCnt2 - 1, the last shown index, so these checks count the
        ' final point and the block below can mark it.
        If graphX(ix) > USL Then
            OOTCounterU = OOTCounterU + 1
        End If

        If graphX(ix) < LSL Then
            OOTCounterL = OOTCounterL + 1
        End If

        mGraphics.DrawArc(Pens.Blue, p2X - 2, p2Y - 2, 4, 4, 0, 360) 'draw circle (last point)

        mGraphics.DrawPath(Pens.Blue, aPath) 'draws the curve

        If ix = mark Then 'draw selected pointer and line
            mGraphics.DrawLine(Pens.LightGray, p2X, p2Y - 1000, p2X, p2Y + 1000)
            mGraphics.FillEllipse(Brushes.Red, p2X - 4, p2Y - 4, 8, 8)
        End If


        'draw limits
        Dim s As String
        Dim x As Single, y As Single

        ' Limit labels sit just above the upper line and just below the lower one, with the limits
        ' on the left and UT and LT right-aligned.
        y = ppMaxPosY - mGraphics.MeasureString(USL, mFont).Height - 2
        s = Format(USL, "0.000")

        mGraphics.DrawString(s, mFont, Brushes.Black, ppOffX, y)

        x = W - ppOffX - mGraphics.MeasureString(Format(UT, "0.000"), mFont).Width
        s = Format(UT, "0.000")

        mGraphics.DrawString(s, mFont, Brushes.Black, x, y)

        y = ppMinPosY + 2
        s = Format(LSL, "0.000")

        mGraphics.DrawString(s, mFont, Brushes.Black, ppOffX, y)

        x = W - ppOffX - mGraphics.MeasureString(Format(LT, "0.000"), mFont).Width
        s = Format(LT, "0.000")
        mGraphics.DrawString(s, mFont, Brushes.Black, x, y)

        'draw nominal
        x = 2
        y = ppNomPosY - (0.5 * (mGraphics.MeasureString(Nom, mFont).Height))
        s = Format(Nom, "0.000")

        mGraphics.DrawString(s, mFont, Brushes.Black, x, y)

    End Sub

    Private Sub pBoxR_Paint(sender As Object, e As PaintEventArgs) Handles pBoxR.Paint

        Dim mGraphics As Graphics = e.Graphics

        If graphX2.Count = 0 Then

            mGraphics.Clear(Color.White)

            Exit Sub

        End If

        Dim W As Single
        Dim H As Single
        Dim ppOffX As Single
        Dim [step] As Single

        ' Point spacing and vertical scale come from pBoxX's size, so the slots match the pboxstep
        ' that the pBoxR mouse mapping uses.
        W = pBoxX.Width
        H = pBoxX.Height

        ppOffX = 40

        [step] = (W - (2 * ppOffX)) / My.Settings.MaxViewedItems


        Dim xCnt1 As Integer = 1
        Dim xCnt2 As Integer = 1

        If graphX2.Count > My.Settings.MaxViewedItems Then
            xCnt1 = graphX2.Count - My.Settings.MaxViewedItems
            xCnt2 = graphX2.Count
        Else
            xCnt1 = 1
            xCnt2 = graphX2.Count
        End If

        ' From here the code mirrors pBoxX_Paint, using the second feature's values and counters.
        offVal2 = xCnt1

        Dim avg As Double = (USL2 + LSL2) / 2
        Dim range As Double = USL2 - LSL2
        Dim ppA As Single

        If range <> 0 Then
            ppA = H / (range * 3)
        Else
            ppA = H / 15
        End If


        'draw axis
        mGraphics.Clear(Color.White)
        mGraphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        mGraphics.DrawLine(Pens.LightGray, ppOffX, H / 2, W - ppOffX, H / 2)

        'trendline
        Dim ppMaxPosY As Single = (H / 2) - ((range) / 2 * ppA)
        Dim ppMinPosY As Single = (H / 2) + ((range) / 2 * ppA)

        mGraphics.DrawLine(Pens.Green, ppOffX, ppMaxPosY, W - ppOffX, ppMaxPosY)
        mGraphics.DrawLine(Pens.Green, ppOffX, ppMinPosY, W - ppOffX, ppMinPosY)

        'nominal
        Dim ppNomPosY As Single = ppMinPosY - ((Nom2 - LSL2) * ppA)

        mGraphics.DrawLine(Pens.Black, ppOffX, ppNomPosY, W - ppOffX, ppNomPosY)


        'graph
        Dim aPath As New Drawing2D.GraphicsPath
        Dim ixCount As Integer = 0

        OOTCounter2U = 0
        OOTCounter2L = 0

        Dim p1X As Single
        Dim p2X As Single, p1Y As Single, p2Y As Single

        Dim ix As Integer
        For ix = xCnt1 - 1 To xCnt2 - 2 'draws a line centered in a circle
            p1X = ppOffX + (ixCount * [step])
            p1Y = (H / 2) - (((graphX2(ix) - avg) * ppA))

            p2X = ppOffX + ((ixCount + 1) * [step])
            p2Y = (H / 2) - (((graphX2(ix + 1) - avg) * ppA))

            aPath.AddLine(p1X, p1Y, p2X, p2Y)
            ixCount = ixCount + 1

            mGraphics.DrawArc(Pens.Blue, p1X - 2, p1Y - 2, 4, 4, 0, 360) 'draws circle

            If ix = mark2 Then
                mGraphics.DrawLine(Pens.LightGray, p1X, p1Y - 1000, p1X, p1Y + 1000)
                mGraphics.FillEllipse(Brushes.Red, p1X - 4, p1Y - 4, 8, 8)
            End If

            If graphX2(ix) > USL2 Then
                OOTCounter2U = OOTCounter2U + 1
            End If

            If graphX2(ix) < LSL2 Then
                OOTCounter2L = OOTCounter2L + 1
            End If

        Next

        If graphX2(ix) > USL2 Then
            OOTCounter2U = OOTCounter2U + 1
        End If

        If graphX2(ix) < LSL2 Then
            OOTCounter2L = OOTCounter2L + 1
        End If

        mGraphics.DrawArc(Pens.Blue, p2X - 2, p2Y - 2, 4, 4, 0, 360) 'draw circle (last point)

        mGraphics.DrawPath(Pens.Blue, aPath) 'draws the curve

        If ix = mark2 Then
            mGraphics.DrawLine(Pens.LightGray, p2X, p2Y - 1000, p2X, p2Y + 1000)
            mGraphics.FillEllipse(Brushes.Red, p2X - 4, p2Y - 4, 8, 8)
        End If

        'draw limits
        Dim s As String
        Dim x As Single, y As Single

        y = ppMaxPosY - mGraphics.MeasureString(USL2, mFont).Height - 2
        s = Format(USL2, "0.000")

        mGraphics.DrawString(s, mFont, Brushes.Black, ppOffX, y)

        x = W - ppOffX - mGraphics.MeasureString(Format(UT2, "0.000"), mFont).Width
        s = Format(UT2, "0.000")

        mGraphics.DrawString(s, mFont, Brushes.Black, x, y)

        y = ppMinPosY + 2
        s = Format(LSL2, "0.000")

        mGraphics.DrawString(s, mFont, Brushes.Black, ppOffX, y)

        x = W - ppOffX - mGraphics.MeasureString(Format(LT2, "0.000"), mFont).Width
        s = Format(LT2, "0.000")
        mGraphics.DrawString(s, mFont, Brushes.Black, x, y)

        'draw center value
        x = 2
        y = ppNomPosY - (0.5 * (mGraphics.MeasureString(Nom2, mFont).Height))
        s = Format(Nom2, "0.000")

        mGraphics.DrawString(s, mFont, Brushes.Black, x, y)

    End Sub


    Private Sub lstDims_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstDims.SelectedIndexChanged
        ' Clearing the list on a reload leaves no item selected.
        If lstDims.SelectedItem Is Nothing Then Exit Sub

        My.Settings.currentFeature = lstDims.SelectedItem.ToString()

        RefreshData()

        labName1.Text = "Andamento " & GetDescr(My.Settings.currentFeature)

    End Sub

    Private Sub lstDims2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstDims2.SelectedIndexChanged
        If lstDims2.SelectedItem Is Nothing Then Exit Sub
        My.Settings.currentFeature2 = lstDims2.SelectedItem.ToString()

        RefreshData2()

        labName2.Text = "Andamento " & GetDescr(My.Settings.currentFeature2)
    End Sub

    ''' <summary>
    ''' Looks up a description by dimension id in the first column of DataSet2's first table,
    ''' comparing trimmed text. With no table or no match, the name itself is returned.
    ''' </summary>
    Private Function GetDescr(inpStr As String) As String

        If DataSet2.Tables.Count = 0 Then
            Return inpStr
        End If

        For Each r As DataRow In DataSet2.Tables(0).Rows
            If r(0).ToString.Trim = inpStr.Trim Then
                Return r(1).ToString
            End If
        Next
        Return inpStr

    End Function

    ''' <summary>
    ''' Fills DataSet1.Tables(0) with the chosen feature's data, rebuilds measvals, graphX and
    ''' graphR, then queues repaints of the line and ring charts. It needs at least one loaded
    ''' inspection; the lists only hold items after LoadFLRFile has loaded some.
    ''' </summary>
    Private Sub RefreshData()

        Dim firstInsp As clsInspection = myDims.Inspections(0)

        DataSet1.Tables(0).Clear()

        ' Limits come from the first inspection only; if it repeats the name, the last match sets
        ' the values and the table gets rows for each match.
        For Each d As clsDimension In firstInsp.Dimensions

            If d.FeatureName = My.Settings.currentFeature Then

                Nom = d.Nom
                USL = d.USL
                LSL = d.LSL

                UT = d.UT
                LT = d.LT

                DataSet1.Tables(0).Rows.Add("Nome", d.FeatureName)
                DataSet1.Tables(0).Rows.Add("Nominale", Format(Nom, "0.000"))
                DataSet1.Tables(0).Rows.Add("Tol Sup.", Format(d.UT, "0.000"))
                DataSet1.Tables(0).Rows.Add("Tol Inf.", Format(d.LT, "0.000"))
                DataSet1.Tables(0).Rows.Add("Limite Sup.", Format(USL, "0.000"))
                DataSet1.Tables(0).Rows.Add("Limite Inf.", Format(LSL, "0.000"))

            End If

        Next

        measvals.Clear()

        ' An inspection without the feature adds nothing, and one that repeats it adds each value.
        For Each i As clsInspection In myDims.Inspections
            For Each d As clsDimension In i.Dimensions
                If d.FeatureName = My.Settings.currentFeature Then
                    measvals.Add(d.Meas)
                End If
            Next
        Next

        graphX.Clear()
        graphR.Clear()

        ' With Sample 1, each measurement is its own point with a spread of 0.
        If My.Settings.Sample = 1 Then

            For Each m As Double In measvals
                graphX.Add(m)
                graphR.Add(0)
            Next

        Else

            ' The min and max start at 10000 and -10000, so the first measurement of each group
            ' replaces both.
            Dim fixCnt As Integer = 0
            Dim xMin As Double = 10000
            Dim xMax As Double = -10000
            Dim xAcc As Double = 0

            For Each m As Double In measvals
                fixCnt = fixCnt + 1
                xAcc = xAcc + m

                If m > xMax Then
                    xMax = m
                End If
                If m < xMin Then
                    xMin = m
                End If

                ' A full group yields its mean and its spread. Example: Sample 5 and 12
                ' measurements give two full groups here.
                If fixCnt = My.Settings.Sample Then
                    graphX.Add(xAcc / My.Settings.Sample)

                    graphR.Add(xMax - xMin)

                    fixCnt = 0
                    xMin = 10000
                    xMax = -10000
                    xAcc = 0
                End If
            Next

            ' A partial tail group with a nonzero sum is added and averaged over its own size; in
            ' the example, the last 2 measurements make a third point. After a full last group
            ' xAcc is back at 0, so nothing extra is added.
            If xAcc <> 0 Then
                graphX.Add(xAcc / fixCnt)
                graphR.Add(xMax - xMin)
            End If

        End If

        ' Both charts are queued for repaint; pBoxXX shows the counters that pBoxX_Paint leaves
        ' behind.
        pBoxX.Invalidate()
        pBoxXX.Invalidate()

    End Sub

    ''' <summary>
    ''' Mirrors RefreshData for the lstDims2 feature, filling DataSet1.Tables(1) and the second set
    ''' of lists, then repainting pBoxR and pBoxRR.
    ''' </summary>
    Private Sub RefreshData2()

        Dim firstInsp As clsInspection = myDims.Inspections(0)

        DataSet1.Tables(1).Clear()

        For Each d As clsDimension In firstInsp.Dimensions

            If d.FeatureName = My.Settings.currentFeature2 Then

                Nom2 = d.Nom
                USL2 = d.USL
                LSL2 = d.LSL

                UT2 = d.UT
                LT2 = d.LT

                DataSet1.Tables(1).Rows.Add("Nome", d.FeatureName)
                DataSet1.Tables(1).Rows.Add("Nominale", Format(Nom2, "0.000"))
                DataSet1.Tables(1).Rows.Add("Tol Sup.", Format(d.UT, "0.000"))
                DataSet1.Tables(1).Rows.Add("Tol Inf.", Format(d.LT, "0.000"))
                DataSet1.Tables(1).Rows.Add("Limite Sup.", Format(USL2, "0.000"))
                DataSet1.Tables(1).Rows.Add("Limite Inf.", Format(LSL2, "0.000"))

            End If

        Next

        measvals2.Clear()

        For Each i As clsInspection In myDims.Inspections
            For Each d As clsDimension In i.Dimensions
                If d.FeatureName = My.Settings.currentFeature2 Then
                    measvals2.Add(d.Meas)
                End If
            Next
        Next

        graphX2.Clear()
        graphR2.Clear()

        If My.Settings.Sample = 1 Then

            For Each m As Double In measvals2
                graphX2.Add(m)
                graphR2.Add(0)
            Next

        Else

            Dim fixCnt As Integer = 0
            Dim xMin As Double = 10000
            Dim xMax As Double = -10000
            Dim xAcc As Double = 0

            For Each m As Double In measvals2
                fixCnt = fixCnt + 1
                xAcc = xAcc + m

                If m > xMax Then
                    xMax = m
                End If
                If m < xMin Then
                    xMin = m
                End If

                If fixCnt = My.Settings.Sample Then
                    graphX2.Add(xAcc / My.Settings.Sample)

                    graphR2.Add(xMax - xMin)

                    fixCnt = 0
                    xMin = 10000
                    xMax = -10000
                    xAcc = 0
                End If
            Next

            If xAcc <> 0 Then
                graphX2.Add(xAcc / fixCnt)
                graphR2.Add(xMax - xMin)
            End If

        End If

        pBoxR.Invalidate()
        pBoxRR.Invalidate()

    End Sub

End Class
