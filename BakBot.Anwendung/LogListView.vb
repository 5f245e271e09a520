' Appends log entries as rows, each with an info, warning or error icon. Init decides once whether
' a date column comes before the text, and EintragAktualisieren fills each row to match. Init must
' therefore run before NeuerEintrag; until then m_bMitDatum is False and entries take the dateless
' layout. On each paint, the last column is stretched over the remaining width.
Imports System.Windows.Forms
Imports BakBot.Allgemein

'################################################################################
Public Class LogListView

    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        Me.New()

        'Windows.Forms Class-Composition-Unterstützung benötigt
        Container.Add(Me)

    End Sub

    Public Sub New()
        MyBase.New()

        'Der Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu.

    End Sub

    Private Enum ImgIndexStatus
        Info = 0
        Warnung = 1
        Fehler = 2
    End Enum

    Private m_bMitDatum As Boolean

    '##########################################################################################
    Public Sub Init(Optional ByVal bMitDatum As Boolean = True)

        m_bMitDatum = bMitDatum

        'Spalten hinzufügen
        With Columns
            If m_bMitDatum Then
                .Add(ResString("HeadingLogDate"), 150, HorizontalAlignment.Left)
            End If
            .Add(ResString("HeadingLogDescription"), 1000, HorizontalAlignment.Left)
        End With

        'Optionen einstellen
        View = View.Details
        FullRowSelect = True
        MultiSelect = False
        HideSelection = False
        LabelEdit = False
        SmallImageList = imgListLog

    End Sub

    '##########################################################################################
    Private Sub EintragAktualisieren(ByRef lviLog As ListViewItem, ByVal oLogEintrag As LogEintrag)

        ' With the date column, the date becomes the item text and the message goes into subitem
        ' 1. Without it, the message is the item text. The loop pads the item to three subitems,
        ' which covers index 1.
        If m_bMitDatum Then
            While lviLog.SubItems.Count <= 2
                lviLog.SubItems.Add("")
            End While

            lviLog.Text = oLogEintrag.sDatum
            lviLog.SubItems(1).Text = oLogEintrag.sText
        Else
            lviLog.Text = oLogEintrag.sText
        End If

        Select Case oLogEintrag.EintragTyp
            Case LogEintrag.LogEintragTyp.Info
                lviLog.ImageIndex = ImgIndexStatus.Info
            Case LogEintrag.LogEintragTyp.Warnung
                lviLog.ImageIndex = ImgIndexStatus.Warnung
            Case LogEintrag.LogEintragTyp.Fehler
                lviLog.ImageIndex = ImgIndexStatus.Fehler
            ' Any other entry type falls back to the info icon.
            Case Else
                lviLog.ImageIndex = ImgIndexStatus.Info
        End Select

    End Sub

    '##########################################################################################
    Public Sub NeuerEintrag(ByVal oLogEintrag As LogEintrag, Optional ByVal bEnsureVisible As Boolean = True)

        Dim lviLog As ListViewItem = New ListViewItem()
        EintragAktualisieren(lviLog, oLogEintrag)
        lviLog.Tag = oLogEintrag
        Items.Add(lviLog)
        ' With bEnsureVisible False, the row is added without scrolling; LetztesElementSichtbar
        ' can scroll to the last row afterwards.
        If bEnsureVisible Then
            EnsureVisible(Items.IndexOf(lviLog))
        End If

    End Sub

    '##########################################################################################
    Public Sub LetztesElementSichtbar()

        ' Does nothing on an empty list, where Items.Count - 1 would be -1.
        If Items.Count > 0 Then
            EnsureVisible(Items.Count - 1)
        End If

    End Sub

    '##########################################################################################
    Private m_iRestBreite As Integer
    Protected Overrides Sub WndProc(ByRef m As Message)

        Const WM_PAINT As Integer = &HF

        'Automatisches Anpassen der Spaltenbreite an sichtbaren Bereich
        If (m.Msg = WM_PAINT) Then
            If (View = View.Details And Columns.Count > 0) Then
                GuiTool.LetzteSpalteFuellen(Me, m_iRestBreite)
            End If
        End If
        MyBase.WndProc(m)

    End Sub

End Class
