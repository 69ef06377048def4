' Reads a text file whose lines start with a key such as K0100 or K2001/3, the number after the
' slash naming a phase. DFQGetK1000 and DFQGetFase each scan the file once for a caller's key,
' while DFQtoDataTable takes the phase count from K0100 and then rereads the whole file once per
' phase. Each function opens and closes its own reader.
Imports System.Collections.ObjectModel

Module modDFQ
    Public Function DFQGetK1000(fn As String, KFilter As String) As String
        Dim sbuf As String
        Dim ss As String = ""

        Dim f As System.IO.StreamReader
        f = My.Computer.FileSystem.OpenTextFileReader(fn)
        Do Until f.EndOfStream
            sbuf = f.ReadLine
            If sbuf.Contains(KFilter) Then
                'Eseguite parsing della riga
                Dim ss1() As String = sbuf.Split(" ")
                ' Removes every copy of the first token without trimming, so "K1001 Part A" gives
                ' " Part A"; the last matching line wins, and no match gives "".
                ss = sbuf.Replace(ss1(0), "")
            End If
        Loop
        f.Close()
        Return ss
    End Function
    Public Function DFQGetFase(fn As String, KFilter As String) As Collection(Of String)
        Dim sbuf As String
        Dim ss As String = ""
        Dim res As New Collection(Of String)
        Dim f As System.IO.StreamReader
        f = My.Computer.FileSystem.OpenTextFileReader(fn)
        Do Until f.EndOfStream
            sbuf = f.ReadLine
            If sbuf.Contains(KFilter) Then
                'Eseguito parsing della riga
                Dim ss1() As String = sbuf.Split(" ")
                ss = ss1.Last
                Dim sch As String = ""
                For Each x In res
                    sch = x
                    If sch = ss Then Exit For
                Next
                ' sch equals ss only if the search found it, so values are kept once in first-seen
                ' order.
                If sch <> ss Then res.Add(ss)
            End If
        Loop
        f.Close()
        Return res
    End Function

    Public Function DFQtoDataTable(ByRef DT As DataTable, fn As String, KF1 As String, RefValue1 As String, KF2 As String, RefValue2 As String) As Integer
        Dim f As System.IO.StreamReader
        Dim sbuf As String
        Dim FaseN As Integer
        Dim totFasi As Integer
        Dim tmpstr As String = ""
        Dim tmpBool As Boolean
        Dim t1, t2, t3 As String
        Dim K1 As String = ""
        Dim K2 As String = ""
        Dim tmpInteger As Integer
        Dim K5 As String = ""
        Dim K6 As String = ""
        Dim K8 As String = ""


        'Conteggio delle fasi 
        'Prendo il totale delle fasi
        f = My.Computer.FileSystem.OpenTextFileReader(fn, System.Text.Encoding.UTF8)
        Do Until f.EndOfStream
            sbuf = f.ReadLine
            If sbuf.Contains("K0100") Then
                Dim ss() As String = sbuf.Split(" ")
                ' The last K0100 line wins; a non-numeric count throws, and with no K0100 line
                ' totFasi stays 0 and no rows are added.
                totFasi = ss.Last
            End If
        Loop
        f.Close()
        tmpInteger = 0
        For FaseN = 1 To totFasi
            f = My.Computer.FileSystem.OpenTextFileReader(fn, System.Text.Encoding.UTF8)
            t1 = ""
            t2 = ""
            t3 = ""
            K1 = ""
            K2 = ""
            K5 = ""
            K6 = ""
            K8 = ""
            tmpstr = ""
            tmpBool = False
            Do Until f.EndOfStream
                sbuf = f.ReadLine
                ' Runs of two to four spaces become one, because the key tests below expect
                ' exactly one space after the key.
                sbuf = sbuf.Replace("   ", " ")
                sbuf = sbuf.Replace("  ", " ")
                ' The trailing space stops phase 1 from matching K2001/10; per phase, the last
                ' matching line wins and a missing key leaves "".
                If sbuf.Contains("K2001/" & FaseN & " ") Then K5 = sbuf.Replace("K2001/" & FaseN, "").Trim
                If sbuf.Contains("K2002/" & FaseN & " ") Then tmpstr = sbuf.Replace("K2002/" & FaseN, "").Trim
                ' Any nonzero number becomes True; a non-numeric value throws.
                If sbuf.Contains("K2004/" & FaseN & " ") Then tmpBool = CInt(sbuf.Replace("K2004/" & FaseN, "").Trim)
                If sbuf.Contains("K2101/" & FaseN & " ") Then t1 = sbuf.Replace("K2101/" & FaseN, "").Trim
                If sbuf.Contains("K2113/" & FaseN & " ") Then t2 = sbuf.Replace("K2113/" & FaseN, "").Trim
                If sbuf.Contains("K2112/" & FaseN & " ") Then t3 = sbuf.Replace("K2112/" & FaseN, "").Trim
                If sbuf.Contains("K2402/" & FaseN & " ") Then K8 = sbuf.Replace("K2402/" & FaseN, "").Trim
                If sbuf.Contains("K2401/" & FaseN & " ") Then K6 = sbuf.Replace("K2401/" & FaseN, "").Trim
                If sbuf.Contains(KF1 & "/" & FaseN & " ") Then K1 = sbuf.Replace(KF1 & "/" & FaseN, "").Trim
                If sbuf.Contains(KF2 & "/" & FaseN & " ") Then K2 = sbuf.Replace(KF2 & "/" & FaseN, "").Trim
            Loop
            f.Close()
            ' "*" accepts any value; otherwise the phase's value must match exactly.
            If (RefValue1 = "*" Or RefValue1 = K1) And (RefValue2 = "*" Or RefValue2 = K2) Then
                tmpInteger = FaseN
                ' DT needs nine columns in this order: phase, K2001, K2002, K2101, K2112, K2113,
                ' K2402, K2004 flag, K2401.
                DT.Rows.Add(tmpInteger, K5, tmpstr, t1, t3, t2, K8, tmpBool, K6)
            End If
        Next
        Return 0
    End Function
End Module
