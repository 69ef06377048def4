' Lets the user choose an MEA file and remembers the choice in the MEALastFile setting, so the
' form starts from it the next time it opens. The path is loaded from the setting into comboFN
' when the form loads. The file dialog can then replace it. It is written back only when Button2
' closes the form with OK, while Button3 closes it with Cancel and saves nothing.
Option Explicit On

Imports System.IO
Imports System.IO.Path
Imports DimsManager
Imports SettingsManager

Public Class frmI_MEA

    Private Sub OK_Button_Click(sender As Object, e As EventArgs)

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs)

        Me.DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        Me.DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub frmI_MEA_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        comboFN.Text = AppSettings.GetSetting("MEALastFile")

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        SelectMEA()

    End Sub

    Private Function SelectMEA() As Boolean
        ' Set MEA file

        ' Select the MEA file
        Dim MEAPath As String

        Try

            ' GetDirectoryName and GetFileName can throw on a malformed stored path; the empty
            ' Catch lets the dialog still open, only without a preset folder or file name.
            MEAPath = Path.GetDirectoryName(AppSettings.GetSetting("MEALastFile"))
            OpenFileDialog1.InitialDirectory = MEAPath
            OpenFileDialog1.FileName = Path.GetFileName(AppSettings.GetSetting("MEALastFile"))

        Catch ex As Exception

        End Try

        OpenFileDialog1.Filter = "MEA files *.mea|*.mea|All files|*.*"

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            comboFN.Text = OpenFileDialog1.FileName
            Return True
        Else
            ' On cancel the box reverts to the saved path, discarding anything typed into it since
            ' the form loaded.
            comboFN.Text = AppSettings.GetSetting("MEALastFile")
            Return False
        End If

    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' Whatever is in the box, typed or picked, becomes the remembered file before the OK
        ' result is set.
        AppSettings.SaveSetting("MEALastFile", comboFN.Text)
        AppSettings.SaveSettings()

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

End Class
