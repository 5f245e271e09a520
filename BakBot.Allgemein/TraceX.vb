' Wraps System.Diagnostics.Trace behind a shared on/off switch that only its own WriteLine methods
' check. Each line written has three fields joined by "|": a date-time header, the message with
' line breaks flattened, and the entry type as a number. Listeners and AutoFlush pass straight
' through to Trace, so changing them affects all Trace output in the process, not only TraceX.
' Assert also goes straight to Trace and ignores the switch.
Imports System
Imports System.Diagnostics

Public Class TraceX

    '//////////////
    '// Fields   //
    '//////////////
    Private Shared m_bEnabled As Boolean = True

    '//////////////
    '// Props    //
    '//////////////
    Public Shared Property Enabled() As [Boolean]
        Get
            Return m_bEnabled
        End Get
        Set(ByVal Value As [Boolean])
            m_bEnabled = Value
        End Set
    End Property
    Public Shared ReadOnly Property Listeners() As TraceListenerCollection
        Get
            Return Trace.Listeners
        End Get
    End Property
    Public Shared Property AutoFlush() As [Boolean]
        Get
            Return Trace.AutoFlush
        End Get
        Set(ByVal Value As [Boolean])
            Trace.AutoFlush = Value
        End Set
    End Property

    '//////////////
    '// Methods  //
    '//////////////
    Overloads Public Shared Sub WriteLine(ByVal sMessage As String, Optional ByVal EintragTyp As LogEintrag.LogEintragTyp = LogEintrag.LogEintragTyp.Info)
        If m_bEnabled Then
            ' The entry type is written as its integer value, not its name, so a reader of the
            ' trace must map the number back to LogEintragTyp.
            Trace.WriteLine(GetLineHeader & "|" & FormattedMessage(sMessage) & "|" & CInt(EintragTyp).ToString)
        End If
    End Sub

    Overloads Public Shared Sub WriteLineIf(ByVal bCondition As [Boolean], ByVal sMessage As [String], Optional ByVal EintragTyp As LogEintrag.LogEintragTyp = LogEintrag.LogEintragTyp.Info)
        ' "And" evaluates both Booleans, which is harmless here because neither has side effects.
        If m_bEnabled And bCondition Then
            Trace.WriteLine(GetLineHeader & "|" & FormattedMessage(sMessage) & "|" & CInt(EintragTyp).ToString)
        End If
    End Sub

    Public Shared Function GetLineHeader() As String
        ' The date part follows the current culture's short format, while the time is always
        ' 24-hour HH:mm:ss after a single space.
        Return Date.Now.ToShortDateString & Date.Now.ToString(" HH:mm:ss")
    End Function

    Public Shared Sub Assert(ByVal bCondition As [Boolean])
        Trace.Assert(bCondition)
    End Sub

    Public Shared Function FormattedMessage(ByVal sMessage As String) As String
        ' Only the CR+LF pair is replaced, so a lone LF or CR stays in the message.
        Return sMessage.Replace(vbNewLine, " ")
    End Function

End Class
