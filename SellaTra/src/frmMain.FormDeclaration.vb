Option Strict On
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Net.Sockets
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

End Class
