Imports System.Threading
Imports BakBot.Allgemein

''' <summary>
''' Startup module and holder of the global application controller.
''' </summary>
Module modStart
    '-------------------------------------------------------------------------
    'Main
    Public g_oAppController As AppController

    '-------------------------------------------------------------------------
    'Sub Main()
    <STAThread()>
    Public Sub Main()
        ' Handler für globale Exceptions registrieren
        AddHandler Application.ThreadException, AddressOf OnThreadException

        ' Visual Styles unter Windows / XP nutzen
        Application.EnableVisualStyles()

        ' Avoid beeing defeated by COM
        Application.DoEvents()

        ' Must be assigned before AnwendungStarten so message box titles can read the
        ' application name.
        g_oAppController = AppController.GetInstance()
        ' Los geht's
        g_oAppController.AnwendungStarten()
    End Sub

    ''' <summary>
    ''' Shows full exception details with a Stop icon.
    ''' </summary>
    Friend Sub OnThreadException(ByVal sender As Object, ByVal t As ThreadExceptionEventArgs)
        Dim sText As String = ResString("UnhandledException")

        Meldungen.Fehler(sText, t.Exception, True, MessageBoxButtons.OK, MessageBoxIcon.Stop)
    End Sub
End Module
