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
End Class
