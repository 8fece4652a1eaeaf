Option Strict Off
Option Explicit Off

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Windows.Forms.Application
Imports System.Windows.Forms.DataGrid
Imports System.Net.WebRequestMethods
Imports System.Management

Partial Public Class frmLic_MenuPrincipal
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

#End Region

End Class
