' Chooses a symbol bitmap from a characteristic's type code and draws it on a printed page, next
' to a given point. DrawGraphSign normalises the code and builds a square one font-height wide. It
' then tests the code against each pattern in turn and hands every matching image to
' DrawSymbolImage, which draws the image and disposes it. The tests are independent Ifs, so a code
' matching none draws nothing. A code matching several tests, such as one starting with PAR that
' also contains ANGLE, draws each image into the same square.
Imports System.Drawing.Printing
Imports DimsManager
Imports DimsManager.DimsEngine
Imports DimsManager.DimsEngine.Material
Imports SettingsManager.SettingsManager
Imports System.Management
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws a symbol (a new Bitmap from My.Resources on each call) and frees it.
    ''' </summary>
    Private Sub DrawSymbolImage(ByVal ev As PrintPageEventArgs, ByVal Bmp As Bitmap, ByVal R As Rectangle)
        Using Bmp
            ev.Graphics.DrawImage(Bmp, R)
        End Using
    End Sub

    Private Sub DrawGraphSign(ByVal Str As String, ByVal PrintFont As Font, ByVal xc As Double, ByVal yc As Double, ByVal ev As PrintPageEventArgs)
        ' Trimming and upper-casing make every comparison below ignore case and surrounding
        ' spaces.
        Str = UCase(Str.Trim)
        ' The symbol sits left of the given point by 6.75% of the printable width; a margin width
        ' of 800 moves it 54 units left.
        xc -= 0.0675 * ev.MarginBounds.Width
        ' The symbol moves down by 0.55 of the font height, so a height of 20 adds 11.
        yc += PrintFont.Height * 0.55
        Dim Sym As String
        Dim d As Single = PrintFont.Height * 1
        Sym = ""
        Dim y As Single
        y = d
        Dim R As Rectangle = New Rectangle
        R.Width = y : R.Height = y
        ' The Integer rectangle fields round the Single values; with a height of 20 the square is
        ' 20 wide and its corner lies 10 left of and 10 above (xc, yc).
        R.X = xc - y * 0.5 : R.Y = yc - y * 0.5
        If Str = "X" Or Str = "Y" Or Str = "Z" Or Str = "DXY" Or Str = "DYZ" Or Str = "DZX" Or Str = "XY" Or Str = "YZ" Or Str = "ZX" Or Str.StartsWith("DIS") Or Str.ToUpper.StartsWith("SIZE") Then
            DrawSymbolImage(ev, My.Resources.DIST, R)
        End If

        If Str = "D" Or Str = "D1" Or Str = "D2" Or Str.StartsWith("DF") Or Str = "DM" Or Str.StartsWith("DIAM") Then
            DrawSymbolImage(ev, My.Resources.D, R)
        End If
        If Str = "R" Or Str = "RAD" Or Str = "RA" Then
            DrawSymbolImage(ev, My.Resources.R, R)
        End If

        If Str = "TP" Or Str = "POSITION" Then
            DrawSymbolImage(ev, My.Resources.TP, R)
        End If
        If Str = "RND" Or Str = "RN" Then
            DrawSymbolImage(ev, My.Resources.RND, R)
        End If
        If Str.StartsWith("CONC") Then
            DrawSymbolImage(ev, My.Resources.CONC, R)
        End If
        If Str.StartsWith("COA") Then
            DrawSymbolImage(ev, My.Resources.COAX, R)
        End If
        If Str = "STRA" Then
            DrawSymbolImage(ev, My.Resources.STRA, R)
        End If
        If Str = "ANG" Then
            DrawSymbolImage(ev, My.Resources.ANG, R)
        End If
        ' Contains is used here, so ANGLE anywhere in the code matches, even after other text.
        If Str = "A" Or Str.Contains("ANGLE") Then
            DrawSymbolImage(ev, My.Resources.ANG, R)
        End If
        If Str = "A/2" Then
            DrawSymbolImage(ev, My.Resources.ANG, R)
        End If

        If Str = "ANGR" Then
            DrawSymbolImage(ev, My.Resources.ANGR, R)
        End If
        If Str = "PROF" Or Str = "FORM" Or Str.ToUpper = "MINMAX" Then
            DrawSymbolImage(ev, My.Resources.PROF, R)
        End If
        If Str.StartsWith("CYL") Or Str.StartsWith("CIL") Then
            DrawSymbolImage(ev, My.Resources.CYLTY, R)
        End If
        If Str = "RUN" Then
            DrawSymbolImage(ev, My.Resources.RUN, R)
        End If
        If Str = "RUNTOT" Then
            DrawSymbolImage(ev, My.Resources.RUNTOT, R)
        End If
        If Str = "FLAT" Then
            DrawSymbolImage(ev, My.Resources.FLAT, R)
        End If
        If Str.StartsWith("PERP") Or Str.StartsWith("SQ") Then
            DrawSymbolImage(ev, My.Resources.PERP, R)
        End If
        If Str.StartsWith("PAR") Then
            DrawSymbolImage(ev, My.Resources.PAR, R)
        End If
        If Str = "SRF" Then
            DrawSymbolImage(ev, My.Resources.SRF, R)
        End If
        If Str.StartsWith("SYM") Or Str.StartsWith("SIM") Then
            DrawSymbolImage(ev, My.Resources.SYM, R)
        End If
        ' T and N.D. both map to the NRM image.
        If Str = "T" Or Str = "N.D." Then
            DrawSymbolImage(ev, My.Resources.NRM, R)
        End If

    End Sub

End Class
