''' <summary>
''' The Calypso loader on a hdr/chr pair, written out by CreateDFQ.
''' </summary>
Public Class CalypsoDfqTests
    ' The converter's default Calypso settings (ResetSettings of the converter).
    Const HdrColumns As String = "1|9|20|21|36|39|87|88"
    Const HdrTFNames As String = "Nome PDC|Seriale Strumento|Nome Pezzo|Numero Disegno|Numero Pezzo|Ordine di Lavoro|Fase|Quantità di lotto"
    Const HdrKFields As String = "K1001|K0054|K1002|K1041|K0014|K0053|K2003|K0055"
    ''' <summary>
    ''' The column numbers count from 1, so 3|5|7|8|9|6|15 picks CharLine's f(2) name, f(4) axis,
    ''' f(6) nominal, f(7) upper, f(8) lower, f(5) measured and f(14) reference.
    ''' </summary>
    Const ChrColumns As String = "3|5|7|8|9|6|15"
    Const ChrTFNames As String = "Name|Axis|Nominal|UT|LT|Meas|Ref"
    Const ChrKFields As String = "K2002||K2101|K2113|K2112|K2101|K2001"

    ''' <summary>
    ''' Builds 88 tab-separated fields, so column 88, the last in HdrColumns, exists: column 1 gives
    ''' K1001 PLAN-7, column 20 gives K1002 BRACKET and column 36 gives K0014 SN42.
    ''' </summary>
    Private Shared Function HeaderLine() As String
        Dim f(87) As String
        For i As Integer = 0 To 87
            f(i) = "h" & (i + 1)
        Next
        f(0) = "PLAN-7"
        ' Columns 5 and 7 are not in HdrColumns, yet the test expects this date and time in K0004.
        f(4) = "2026-03-04"
        f(6) = "10:20:30"
        f(19) = "BRACKET"
        f(35) = "SN42"
        Return String.Join(vbTab, f)
    End Function

    Private Shared Function CharLine(name As String, axis As String, nominal As String, ut As String, lt As String, meas As String) As String
        Dim f(15) As String
        For i As Integer = 0 To 15
            f(i) = ""
        Next
        f(2) = name : f(4) = axis : f(5) = meas : f(6) = nominal : f(7) = ut : f(8) = lt : f(14) = "REF_" & name
        Return String.Join(vbTab, f)
    End Function

    <Fact>
    Public Sub LoadCalypsoThenCreateDFQ_WritesPartFieldsAndMeasuredValues()
        Dim folder As String = NewWorkFolder()
        WriteCrLf("PART1_HDR.TXT", "header", HeaderLine(), "END")
        ' 30°30' is 30 + 30/60 = 30.5, and 30°30'36" is 30.5 + 36/3600 = 30.51.
        WriteCrLf("PART1_CHR.TXT", "headings", CharLine("DIA1", "D", "10.000", "0.050", "-0.050", "10.012"), CharLine("ANG1", "A", "30°30'", "0°1'", "-0°1'", "30°30'36"""), "END")
        Dim dims As New clsInspections
        ' Only the header file is named; DIA1 and ANG1 can reach the output only from the _CHR
        ' file written beside it.
        Assert.True(dims.LoadCalypso("1", "PART1_HDR.TXT", "", HdrColumns, HdrTFNames, HdrKFields, ChrColumns, ChrTFNames, ChrKFields))
        Assert.True(dims.CreateDFQ(0, folder, "out", 3, 0, ""))

        Dim dfq As String() = File.ReadAllLines(Path.Combine(folder, "out.dfq"))
        ' The two characteristic rows give the count 2.
        Assert.Contains("K0100 2", dfq)
        Assert.Contains("K1001 PLAN-7", dfq)
        Assert.Contains("K1002 BRACKET", dfq)
        Assert.Contains("K0014/0 SN42", dfq)
        Assert.Contains("K2001/1 DIA1", dfq)
        Assert.Contains("K2002/1 REF_DIA1", dfq)
        Assert.Contains("K2101/1 10.000", dfq)
        Assert.Contains("K2113/1 0.050", dfq)
        Assert.Contains("K0001/1 10.0120000000", dfq)
        ' The angle comes in degrees, minutes and seconds and goes out in decimal degrees.
        Assert.Contains("K2101/2 30.500", dfq)
        Assert.Contains("K0001/2 30.5100000000", dfq)
        Assert.Contains("K2009/2 200", dfq)
        ' The date 2026-03-04 comes out day first as 04.03.2026, joined to the time by a slash.
        Assert.Contains("K0004/1 04.03.2026/10:20:30", dfq)
    End Sub
End Class
