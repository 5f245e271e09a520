' Shows a modal dialog where the user picks which of three logs to clear. HoleLogs seeds the
' private fields from its ByRef arguments and shows the form, and Load copies those fields into
' the checkboxes. The clear button writes the checkbox states back and sets m_bSaeubern. Only then
' does HoleLogs overwrite the arguments and return True.
Option Strict On

Public Class frmLogsAuswahl

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        m_bSaeubern = False
    End Sub

    ''' <summary>
    ''' Keeps the clear button disabled while nothing is checked, so confirming with an empty
    ''' selection is impossible.
    ''' </summary>
    Private Sub AnzeigeVerwalten()
        If chkHauptLog.Checked Or chkJobStatusLog.Checked Or _
                chkSpiegelungenLog.Checked Then
            btnSaeubern.Enabled = True
        Else
            btnSaeubern.Enabled = False
        End If
    End Sub
    Private Sub frmLogsAuswahl_Load(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles MyBase.Load

        chkHauptLog.Checked = m_bAnwendung
        chkJobStatusLog.Checked = m_bJobsStatus
        chkSpiegelungenLog.Checked = m_bSpiegelungenLog

        ' Needed when all three start unchecked, because no CheckedChanged event fires then.
        AnzeigeVerwalten()
    End Sub


    Private m_bAnwendung As Boolean
    Private m_bJobsStatus As Boolean
    Private m_bSpiegelungenLog As Boolean
    ''' <summary>
    ''' Set only by the clear button and stays False on cancel or when the window is closed.
    ''' </summary>
    Private m_bSaeubern As Boolean
    ''' <summary>
    ''' For example, with (True, False, False), if the user also checks the mirror log and confirms,
    ''' the arguments become (True, False, True) and the result is True.
    ''' </summary>
    Public Overloads Shared Function HoleLogs( _
            ByRef bAnwendung As Boolean, _
            ByRef bJobsStatus As Boolean, _
            ByRef bSpiegelungenLog As Boolean) As Boolean

        Using dlg As New frmLogsAuswahl
            dlg.m_bAnwendung = bAnwendung
            dlg.m_bJobsStatus = bJobsStatus
            dlg.m_bSpiegelungenLog = bSpiegelungenLog
            dlg.ShowDialog()

            If dlg.m_bSaeubern = True Then
                bAnwendung = dlg.m_bAnwendung
                bJobsStatus = dlg.m_bJobsStatus
                bSpiegelungenLog = dlg.m_bSpiegelungenLog
            End If

            Return dlg.m_bSaeubern
        End Using
    End Function

    Private Sub btnSaeubern_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnSaeubern.Click

        ' Captured before Close so HoleLogs can read them after ShowDialog returns.
        m_bSaeubern = True
        m_bAnwendung = chkHauptLog.Checked
        m_bJobsStatus = chkJobStatusLog.Checked
        m_bSpiegelungenLog = chkSpiegelungenLog.Checked

        Me.Close()
    End Sub

    Private Sub btnAbbruch_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnAbbruch.Click

        ' Leaves m_bSaeubern False, so the caller's arguments stay unchanged.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each checkbox handler re-evaluates the button state.
    ''' </summary>
    Private Sub chkHauptLog_CheckedChanged(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles chkHauptLog.CheckedChanged

        AnzeigeVerwalten()
    End Sub

    Private Sub chkJobStatusLog_CheckedChanged(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles chkJobStatusLog.CheckedChanged

        AnzeigeVerwalten()
    End Sub

    Private Sub chkSpiegelungenLog_CheckedChanged(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles chkSpiegelungenLog.CheckedChanged

        AnzeigeVerwalten()
    End Sub
End Class
