' Pairs a display name with a Long value for combo box items. ToString returns the name, so the
' ComboBox shows it. GuiTool uses iWert both to select an item by value and to read the chosen
' value back.
Imports System.Windows
Imports System.Windows.Forms


Public Class ListenEintrag

    Private m_sName As String
    Private m_iWert As Long

    Public Sub New(ByVal sName As String, ByVal iWert As Long)
        m_sName = sName
        m_iWert = iWert
    End Sub

    '##########################################################################################
    Public Overrides Function ToString() As String
        Return m_sName
    End Function

    '##########################################################################################
    Public ReadOnly Property sName() As String
        Get
            Return m_sName
        End Get
    End Property

    '##########################################################################################
    Public ReadOnly Property iWert() As Long
        Get
            Return m_iWert
        End Get
    End Property

End Class
