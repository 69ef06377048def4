Imports System.Reflection
Imports XRMonitor

Public Class FrmMainTests

    ''' <summary>
    ''' One inspection with two dimensions, as the measuring program hands them to ExportFLR.
    ''' </summary>
    Private Shared Function Inspection(meas1 As Double, meas2 As Double) As clsInspection
        Dim insp As New clsInspection
        Dim d1 As New clsDimension With {.Name = "DIA1", .Axis = "D", .Nom = 10.0, .UT = 0.1, .LT = -0.1, .Meas = meas1}
        Dim d2 As New clsDimension With {.Name = "LEN2", .Axis = "X", .Nom = 50.0, .UT = 0.2, .LT = -0.3, .Meas = meas2}
        insp.Dimensions.Add(d1)
        insp.Dimensions.Add(d2)
        Return insp
    End Function

    Private Shared Sub Export(flr As String, ParamArray insps As clsInspection())
        Dim src As New clsInspections
        src.Inspections.AddRange(insps)
        Assert.True(src.ExportFLR(-1, Path.GetDirectoryName(flr), Path.GetFileName(flr)))
    End Sub

    ''' <summary>
    ''' A new work folder with an FLR of four inspections, chosen in the monitor's settings with
    ''' its two dimensions. The third DIA1 (10.150) is above its limit 10.100.
    ''' </summary>
    Private Shared Function NewFLR() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "xrtest_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Directory.SetCurrentDirectory(folder)
        Dim flr As String = Path.Combine(folder, "trend.flr")
        Export(flr, Inspection(10.05, 50.1), Inspection(10.02, 49.8), Inspection(10.15, 50.0), Inspection(9.98, 50.05))

        XRMonitor.My.MySettings.Default.currentFLR = flr
        XRMonitor.My.MySettings.Default.currentFeature = "DIA1-D"
        XRMonitor.My.MySettings.Default.currentFeature2 = "LEN2-X"
        XRMonitor.My.MySettings.Default.MaxViewedItems = 20
        XRMonitor.My.MySettings.Default.Sample = 1
        Return flr
    End Function

    ''' <summary>
    ''' Pumps the window's messages, so its 2 s timer can tick, until the condition holds or 6 s
    ''' have passed.
    ''' </summary>
    Private Shared Sub WaitFor(condition As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(6)
        While Not condition() And Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
    End Sub

    Private Shared Function PrivateInt(frm As frmMain, name As String) As Integer
        Return CInt(GetType(frmMain).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm))
    End Function

    <Fact>
    Public Sub LoadOfAnExportedFLR_FillsListsLimitsAndShareInTolerance()
        NewFLR()
        ' Names.xml gives LEN2-X a description; the row of DIA1-D has none.
        File.WriteAllText("Names.xml", "<NewDataSet><Dic><DimensionID>LEN2-X</DimensionID><Description>Length</Description></Dic><Dic><DimensionID>DIA1-D</DimensionID></Dic></NewDataSet>")
        Using closer As Timer = MessageBoxCloser(), frm As New frmMain
            frm.Show()
            Application.DoEvents()

            Assert.Equal(New String() {"DIA1-D", "LEN2-X"}, frm.lstDims.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray)
            Assert.Equal(2, frm.lstDims2.Items.Count)
            Assert.Equal("LEN2-X", frm.lstDims2.SelectedItem.ToString)

            ' The limits table of the first dimension, and the second one's limits.
            Dim rows = frm.DataSet1.Tables(0).Rows.Cast(Of DataRow).ToDictionary(Function(r) r(0).ToString, Function(r) r(1).ToString)
            Assert.Equal(Format(10.1, "0.000"), rows("Limite Sup."))
            Assert.Equal(Format(9.9, "0.000"), rows("Limite Inf."))
            Assert.Equal(50.2, frm.USL2, 6)
            Assert.Equal(49.7, frm.LSL2, 6)
            Assert.Equal(New Double() {10.05, 10.02, 10.15, 9.98}, frm.graphX.ToArray)

            ' The ring shows the share of the painted trend within its limits: 3 of 4 for DIA1,
            ' 4 of 4 for LEN2.
            Using bmp As New Bitmap(frm.pBoxX.Width, frm.pBoxX.Height)
                frm.pBoxX.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
                frm.pBoxR.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
            End Using
            Assert.Equal(1, PrivateInt(frm, "OOTCounterU") + PrivateInt(frm, "OOTCounterL"))
            Assert.Equal(0, PrivateInt(frm, "OOTCounter2U") + PrivateInt(frm, "OOTCounter2L"))

            frm.lstDims.SelectedIndex = 1
            Assert.Equal("Andamento Length", frm.labName1.Text)
            frm.lstDims.SelectedIndex = 0
            Assert.Equal("Andamento ", frm.labName1.Text)
            frm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' An FLR emptied of its measurement block gives the code's message, and the window stays up
    ''' with empty lists; measurements written to the file later are loaded.
    ''' </summary>
    <Fact>
    Public Sub LoadOfAnFLRWithoutMeasurements_ShowsTheMessageAndKeepsTheWindow()
        Dim flr As String = NewFLR()
        Using closer As Timer = MessageBoxCloser(), frm As New frmMain
            frm.Show()
            Application.DoEvents()

            File.WriteAllText(flr, "")
            File.SetLastWriteTime(flr, Now.AddSeconds(5))
            WaitFor(Function() frm.lstDims.Items.Count = 0)
            Assert.True(frm.Visible)
            Assert.Equal(0, frm.lstDims.Items.Count)

            Export(flr, Inspection(10.07, 50.0))
            File.SetLastWriteTime(flr, Now.AddSeconds(10))
            WaitFor(Function() frm.lstDims.Items.Count > 0)
            Assert.Equal(2, frm.lstDims.Items.Count)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub InspectionAppendedToTheFile_IsShownAtTheNextTimerTick()
        Dim flr As String = NewFLR()
        Using closer As Timer = MessageBoxCloser(), frm As New frmMain
            frm.Show()
            Application.DoEvents()

            Export(flr, Inspection(10.07, 50.0))
            ' The write time is moved on so that it is later than the load even on a coarse clock.
            File.SetLastWriteTime(flr, Now.AddSeconds(5))
            WaitFor(Function() frm.graphX.Count >= 5)

            Assert.Equal(New Double() {10.05, 10.02, 10.15, 9.98, 10.07}, frm.graphX.ToArray)
            Assert.EndsWith("(5 ispezioni)", frm.labInfo.Text)
            frm.Close()
        End Using
    End Sub

End Class
