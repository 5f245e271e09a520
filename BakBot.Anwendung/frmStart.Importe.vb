#Region "Imports"

Imports System
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.ServiceProcess

Imports BakBotUtil

#End Region

Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

End Class
