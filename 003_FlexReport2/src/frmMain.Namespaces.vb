Imports DefectDict
Imports DimsManager
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Drawing.Imaging
Imports System.Security.Cryptography

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
