''' <summary>
''' Number and angle text helpers of the library and of the programs that use it.
''' </summary>
Public Module modConversions
    ''' <summary>
    ''' Read once from the current culture when the module is first used; String2Double and
    ''' Double2String convert between it and a decimal point.
    ''' </summary>
    Public decimalSeparator As String = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
    Public Function String2Double(ByVal Str As String) As Double
        Try
            ' Input text is expected with a point as decimal mark, which is swapped for the
            ' culture separator before CDbl; any failure returns 0.0.
            If decimalSeparator = "." Then
                Return CDbl(Str)
            Else
                Return CDbl(Str.Replace(".", decimalSeparator))
            End If
        Catch ex As Exception
            Return 0.0
        End Try
    End Function
    Public Function Double2String(ByVal Str As Double, Optional ByVal Decimals As Integer = 3, Optional ByVal ConvertToAngle As Boolean = False) As String
        If Not ConvertToAngle Then
            ' Formats with Decimals digits, then turns the culture separator back into a point, so
            ' 1.5 with 2 decimals gives "1.50" in any culture.
            Return Replace(Format(Str, "0." & New String("0", Decimals)), decimalSeparator, ".")
        Else
            Return Replace(Format(Str, "0." & New String("0", Decimals)), decimalSeparator, ".")
        End If
    End Function
    Public Function ToDMS(ByVal angleInDegrees As Double, ByVal FormatMode As Integer) As String
        Dim myString As String
        Dim Deg As Integer, Min As Integer, Sec As Integer
        Dim residual As Double
        Dim Segno As String = ""
        If angleInDegrees < 0 Then
            Segno = "-"
        End If
        angleInDegrees = Math.Abs(angleInDegrees)
        myString = "error"

        ' Traced with 12.5125: Deg 12, 0.5125*60 gives Min 30, 0.75*60 gives Sec 45; mode 1 writes
        ' "12.30.45", mode 2 "12°30'45''", any other mode "error".
        Deg = Int(Math.Floor(angleInDegrees))
        residual = angleInDegrees - Deg
        Min = Int(Math.Floor(residual * 60))
        residual = residual * 60 - Min
        Sec = CInt(residual * 60)
        If FormatMode = 1 Then myString = Segno & Deg & "." & Min & "." & Sec
        If FormatMode = 2 Then myString = Segno & Deg & "°" & Min & "'" & Sec & "''"
        Return myString
    End Function
End Module
