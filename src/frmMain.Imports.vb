#Region "Imports"
Imports System
Imports System.Drawing
Imports System.Web
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Threading
Imports System.ServiceProcess
#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region

End Class
