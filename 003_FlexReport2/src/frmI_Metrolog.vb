' Lets the user pick a Metrolog text file and remembers it in the MetrologLastFile setting. On
' load, the labels take their text from myLang and the box takes the saved path. Button2 stores
' the box's text and returns OK, while Button3 returns Cancel without saving.
Option Explicit On

Imports System.IO.Path
Imports DimsManager
Imports SettingsManager

Public Class frmI_Metrolog

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        OpenFileDialog1.Filter = "Text files *.txt|*.txt|All files|*.*"

        ' If the picker is cancelled, the box keeps its current text.
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            comboFN.Text = OpenFileDialog1.FileName
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        AppSettings.SaveSetting("MetrologLastFile", comboFN.Text)
        My.Settings.Save()

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub frmI_Calypso_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        labTitle.Text = myLang.GetV("MTR001")
        labFN.Text = myLang.GetV("MTR013")
        comboFN.Text = AppSettings.GetSetting("MetrologLastFile")

    End Sub

End Class
