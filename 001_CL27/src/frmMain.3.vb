#Region "Imports"
Imports System
Imports System.Threading
Imports System.ComponentModel
Imports CL27.frmMain
#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

End Class
