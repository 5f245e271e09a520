Imports BakBot.BakBotUtil
Imports BakBot.BakBotUtil.DATEINAMEN
Imports BakBot.Backup
Imports System.Security.Cryptography
Imports Microsoft.Win32.Registry
Imports Microsoft.Win32.RegistryHive
Imports Microsoft.Win32.RegistryKey
Imports Microsoft.Win32.RegistryValueKind
Imports BakBot.Tools.Dateiverarbeitung
Imports BakBot.Tools.Crypt

Imports System.ServiceProcess.ServiceBase
Imports System.ServiceProcess.ServiceController
Imports System.ServiceProcess.ServiceControllerStatus
Imports System.ServiceProcess.ServiceInstaller
Imports System.ServiceProcess.ServiceProcessInstaller
Imports BakBot.Tools.BakbotServices

Imports System.Configuration.Install

Public Partial Class frmStart
    Inherits System.Windows.Forms.Form

#Region "Designer Variablen"
    ' Tab Dateien

    ' Ext.Prog tab


#End Region

#Region "Eigenschaften"
#End Region

End Class
