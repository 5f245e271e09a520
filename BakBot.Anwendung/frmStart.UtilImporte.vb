Imports BakBotUtil, BakBotUtil.clsUtilities
Imports BakBotUtil.Crypto
Imports BakBotUtil.Collections
Imports BakBotUtil.WindowsAPI
Imports BakBotUtil.WinForms
Imports BakBotUtil.WinFormsUI

Imports BakBot.Collections

Imports System.ServiceProcess

Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
