Imports System.Drawing.Printing
Imports DimsManager
Imports DimsManager.DimsEngine
Imports DimsManager.DimsEngine.Material
Imports SettingsManager.SettingsManager
Imports System.Management
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub DrawGraphSign(ByVal Str As String, ByVal PrintFont As Font, ByVal xc As Double, ByVal yc As Double, ByVal ev As PrintPageEventArgs)
        ' Trimmed and uppercased once, so every later test is case-insensitive. A Nothing code
        ' throws here.
        Str = UCase(Str.Trim)
        ' Centre shifts left by 6.75% of the margin width and down by 0.55 font height. For a 650
        ' margin width and a 20 font height, that is 43.875 left and 11 down.
        xc -= 0.0675 * ev.MarginBounds.Width
        yc += PrintFont.Height * 0.55
        Dim Sym As String
        Dim d As Single = PrintFont.Height * 1
        Sym = ""
        Dim y As Single
        y = d
        Dim R As Rectangle = New Rectangle
        ' A square one font height wide, centred on the shifted point. Values are rounded to whole
        ' pixels because Rectangle takes integers.
        R.Width = y : R.Height = y
        R.X = xc - y * 0.5 : R.Y = yc - y * 0.5
        ' Each test stands alone rather than using ElseIf. A code matching two tests draws both
        ' images in the same square, and a code matching none draws nothing.
        If Str = "X" Or Str = "Y" Or Str = "Z" Or Str = "DXY" Or Str = "DYZ" Or Str = "DZX" Or Str = "XY" Or Str = "YZ" Or Str = "ZX" Or Str.StartsWith("DIS") Or Str.ToUpper.StartsWith("SIZE") Then
            ev.Graphics.DrawImage(Image.FromHbitmap(My.Resources.DIST.GetHbitmap), R)
        End If

        ' "DIS" and "DIAM" share only "DI", so distance and diameter prefixes never both match.
        If Str = "D" Or Str = "D1" Or Str = "D2" Or Str.StartsWith("DF") Or Str = "DM" Or Str.StartsWith("DIAM") Then
            ev.Graphics.DrawImage(Image.FromHbitmap(My.Resources.D.GetHbitmap), R)
        End If
        If Str = "R" Or Str = "RAD" Or Str = "RA" Then
            ev.Graphics.DrawImage(Image.FromHbitmap(My.Resources.R.GetHbitmap), R)
        End If

        If Str = "TP" Or Str = "POSITION" Then
            ev.Graphics.DrawImage(Image.FromHbitmap(My.Resources.TP.GetHbitmap), R)
        End If
        If Str = "RND" Or Str = "RN" Then
            ev.Graphics.DrawImage(Image.FromHbitmap(My.Resources.RND.GetHbitmap), R)
        End If
        If Str.StartsWith("CONC") Then
            ev.Graphics.DrawImage(Image.FromHbitmap(My.Resources.CONC.GetHbitmap), R)
        End If
        If Str.StartsWith("COA") Then
            ev.Graphics.DrawImage(Image.FromHbitmap(My.Resources.COAX.GetHbitmap), R)
        End If
        If Str = "STRA" Then
            ev.Graphics.DrawImage(Image.FromHbitmap(My.Resources.STRA.GetHbitmap), R)
        End If
        If Str = "ANG" Then
            ev.Graphics.DrawImage(Image.FromHbitmap(My.Resources.ANG.GetHbitmap), R)
        End If
        ' Contains, not StartsWith, so "ANGLE" anywhere in the code selects the angle image.
        If Str = "A" Or Str.Contains("ANGLE") Then
            ev.Graphics.DrawImage(Image.FromHbitmap(My.Resources.ANG.GetHbitmap), R)
        End If
        If Str = "A/2" Then
            ev.Graphics.DrawImage(Image.FromHbitmap(My.Resources.ANG.GetHbitmap), R)
        End If

        If Str = "ANGR" Then
            ev.Graphics.DrawImage(Image.FromHbitmap(My.Resources.ANGR.GetHbitmap), R)
        End If
        If Str = "PROF" Or Str = "FORM" Or Str.ToUpper = "MINMAX" Then
            ev.Graphics.DrawImage(Image.FromHbitmap(My.Resources.PROF.GetHbitmap), R)
        End If
        If Str.StartsWith("CYL") Or Str.StartsWith("CIL") Then
            ev.Graphics.DrawImage(Image.FromHbitmap(My.Resources.CYLTY.GetHbitmap), R)
        End If
        If Str = "RUN" Then
            ev.Graphics.DrawImage(Image.FromHbitmap(My.Resources.RUN.GetHbitmap), R)
        End If
        If Str = "RUNTOT" Then
            ev.Graphics.DrawImage(Image.FromHbitmap(My.Resources.RUNTOT.GetHbitmap), R)
        End If
        If Str = "FLAT" Then
            ev.Graphics.DrawImage(Image.FromHbitmap(My.Resources.FLAT.GetHbitmap), R)
        End If
        If Str.StartsWith("PERP") Or Str.StartsWith("SQ") Then
            ev.Graphics.DrawImage(Image.FromHbitmap(My.Resources.PERP.GetHbitmap), R)
        End If
        If Str.StartsWith("PAR") Then
            ev.Graphics.DrawImage(Image.FromHbitmap(My.Resources.PAR.GetHbitmap), R)
        End If
        If Str = "SRF" Then
            ev.Graphics.DrawImage(Image.FromHbitmap(My.Resources.SRF.GetHbitmap), R)
        End If
        If Str.StartsWith("SYM") Or Str.StartsWith("SIM") Then
            ev.Graphics.DrawImage(Image.FromHbitmap(My.Resources.SYM.GetHbitmap), R)
        End If
        If Str = "T" Or Str = "N.D." Then
            ev.Graphics.DrawImage(Image.FromHbitmap(My.Resources.NRM.GetHbitmap), R)
        End If

    End Sub

End Class
