Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D

Imports System.Security
Imports System.Security.Cryptography
Imports System.Security.AccessControl
Imports System.Windows.Forms
Imports VipApp.LongCrypt.LongCrypt
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


End Class
