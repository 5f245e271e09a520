' Shows a read-only status table with one row per mirror folder. The columns are source,
' destination, last success, last attempt and a description, and each row has an icon for its last
' status. Init must run once to add the five columns. After that, Anzeigen can be called from any
' thread; it marshals itself onto the control's thread and then rebuilds every row. The selection
' is not kept across a rebuild.
Option Explicit On 

Imports System.ComponentModel
Imports System.Windows.Forms
Imports BakBot.Allgemein

Public Class SpiegelungenStatusListView

#Region "Attribute"

    ''' <summary>
    ''' The values are indices into imgListSpiegelungenStatus, so its images must stay in this
    ''' order.
    ''' </summary>
    Private Enum ImgIndexStatus
        Erfolgreich = 0
        Unbekannt = 1
        Fehler = 2
    End Enum

#End Region

#Region "Klassenverwaltung"

    Public Sub New(ByVal Container As IContainer)
        'Erforderlich für Windows-Formular-Designer-Unterstützung
        MyClass.New()

        Container.Add(Me)

    End Sub
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows-Formular-Designer erforderlich.
        InitializeComponent()

    End Sub

#End Region

#Region "Subs/Funktionen"

    Public Sub Init()

        With Columns
            .Add(modAllgemein.ResString("HeadMirStatusSource"), 140, HorizontalAlignment.Left)
            .Add(modAllgemein.ResString("HeadMirStatusDest"), 140, HorizontalAlignment.Left)
            .Add(modAllgemein.ResString("HeadMirStatusLastSuccess"), 105, HorizontalAlignment.Left)
            .Add(modAllgemein.ResString("HeadMirStatusLastAccess"), 105, HorizontalAlignment.Left)
            .Add(modAllgemein.ResString("HeadMirStatusDescription"), 1000, HorizontalAlignment.Left)
        End With

        Me.View = View.Details
        Me.FullRowSelect = True
        Me.MultiSelect = False
        Me.HideSelection = False
        Me.LabelEdit = False
        Me.SmallImageList = imgListSpiegelungenStatus

    End Sub
    Private Sub EintragAktualisieren( _
        ByRef lviSpiegelungStatus As ListViewItem, _
        ByVal oSpiegelOrdner As Allgemein.SpiegelOrdner)

        ' A new item starts with one subitem, its own text. The loop adds five more until the
        ' count reaches 6, so indices 1 to 4 below always exist.
        While lviSpiegelungStatus.SubItems.Count <= 5
            lviSpiegelungStatus.SubItems.Add("")
        End While

        lviSpiegelungStatus.Text = oSpiegelOrdner.sQuellverzeichnis
        lviSpiegelungStatus.SubItems(1).Text = oSpiegelOrdner.sVerzeichnis
        lviSpiegelungStatus.SubItems(2).Text = oSpiegelOrdner.sZuletztErfolgreich
        lviSpiegelungStatus.SubItems(3).Text = oSpiegelOrdner.sLetzterVersuch
        lviSpiegelungStatus.SubItems(4).Text = oSpiegelOrdner.sBeschreibung
        Select Case oSpiegelOrdner.LetzterStatus
            Case Allgemein.SpiegelungStatus.Erfolgreich
                lviSpiegelungStatus.ImageIndex = ImgIndexStatus.Erfolgreich
            Case Allgemein.SpiegelungStatus.Fehler
                lviSpiegelungStatus.ImageIndex = ImgIndexStatus.Fehler
            ' Any status other than Erfolgreich or Fehler shows the Unbekannt icon.
            Case Else
                lviSpiegelungStatus.ImageIndex = ImgIndexStatus.Unbekannt
        End Select

    End Sub
    Public Sub Anzeigen(ByRef oSpiegelOrdnerListe As Allgemein.SpiegelOrdnerListe)
        'Ist notwendig damit dieser Code auch aus einem anderen Thread
        'Als dem, der das Control erstellt hat, aufgerufen werden kann.
        If Me.InvokeRequired Then
            ' Invoke waits until _Anzeigen has finished on the control's thread, so the calling
            ' thread blocks meanwhile.
            Me.Invoke(New AnzeigenDelegate(AddressOf _Anzeigen), New Object() {oSpiegelOrdnerListe})
        Else
            _Anzeigen(oSpiegelOrdnerListe)
        End If
    End Sub
    Private Delegate Sub AnzeigenDelegate(ByRef oSpiegelOrdnerListe As Allgemein.SpiegelOrdnerListe)
    ''' <summary>
    ''' Clears and refills all rows between BeginUpdate and EndUpdate, and each item keeps its
    ''' SpiegelOrdner in Tag.
    ''' </summary>
    Private Sub _Anzeigen(ByRef oSpiegelOrdnerListe As Allgemein.SpiegelOrdnerListe)

        BeginUpdate()

        Me.Items.Clear()
        Dim lviSpiegelungStatus As ListViewItem
        Dim oSpiegelOrdner As Allgemein.SpiegelOrdner
        For Each oSpiegelOrdner In oSpiegelOrdnerListe
            lviSpiegelungStatus = New ListViewItem
            EintragAktualisieren(lviSpiegelungStatus, oSpiegelOrdner)
            lviSpiegelungStatus.Tag = oSpiegelOrdner
            Me.Items.Add(lviSpiegelungStatus)
        Next

        EndUpdate()

    End Sub
    Private m_iRestBreite As Integer
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Unlike the other lists, the GuiTool call for message 15 happens before the base
        ' handling. There is no edit-box check here because LabelEdit is off.
        If m.Msg = 15 Then
            If Me.View = View.Details And Me.Columns.Count > 0 Then
                GuiTool.LetzteSpalteFuellen(Me, m_iRestBreite)
            End If
        End If
        MyBase.WndProc(m)
    End Sub


#End Region

End Class
