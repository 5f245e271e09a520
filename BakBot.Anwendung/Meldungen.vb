Imports BakBot.Allgemein

''' <summary>
''' Shared message boxes titled with the application name.
''' </summary>
Public Class Meldungen
    ''' <summary>
    ''' Every overload titles its box from StandardTitel: the Info and Frage overloads use it
    ''' directly, and the Fehler overloads wrap it in the ErrorTitle format.
    ''' </summary>
    Public Shared Function Info(ByVal sText As String, Optional ByVal Buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal Icon As MessageBoxIcon = MessageBoxIcon.Information) As DialogResult
        Return MessageBox.Show(sText, StandardTitel(), Buttons, Icon)
    End Function

    ''' <summary>
    ''' The Owner overloads pass that window to MessageBox.Show so the box opens modal to it. The
    ''' other overloads pass no owner.
    ''' </summary>
    Public Shared Function Info(ByVal Owner As IWin32Window, ByVal sText As String, Optional ByVal Buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal Icon As MessageBoxIcon = MessageBoxIcon.Information) As DialogResult
        Return MessageBox.Show(Owner, sText, StandardTitel(), Buttons, Icon)
    End Function

    ''' <summary>
    ''' Frage differs from Info only in its defaults of YesNo buttons and a question icon, so
    ''' callers test the result for DialogResult.Yes or No.
    ''' </summary>
    Public Shared Function Frage(ByVal sText As String, Optional ByVal Buttons As MessageBoxButtons = MessageBoxButtons.YesNo, Optional ByVal Icon As MessageBoxIcon = MessageBoxIcon.Question) As DialogResult
        Return MessageBox.Show(sText, StandardTitel(), Buttons, Icon)
    End Function

    Public Shared Function Fehler(ByVal sText As String, Optional ByVal Buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal Icon As MessageBoxIcon = MessageBoxIcon.Exclamation) As DialogResult
        ' ErrorTitle is a format string, and {0} receives the application title.
        Return MessageBox.Show(sText, String.Format(ResString("ErrorTitle"), StandardTitel()), Buttons, Icon)
    End Function

    ''' <summary>
    ''' This builds the same title as the ownerless overload above and differs from it only in
    ''' forwarding Owner.
    ''' </summary>
    Public Shared Function Fehler(ByVal Owner As IWin32Window, ByVal sText As String, Optional ByVal Buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal Icon As MessageBoxIcon = MessageBoxIcon.Exclamation) As DialogResult
        Return MessageBox.Show(Owner, sText, String.Format(ResString("ErrorTitle"), StandardTitel()), Buttons, Icon)
    End Function

    Public Shared Function Fehler(ByVal sText As String, ByVal Exp As Exception, Optional ByVal bStackTrace As Boolean = False, Optional ByVal Buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal Icon As MessageBoxIcon = MessageBoxIcon.Exclamation) As DialogResult
        ' Message text, a blank line, then the exception: full details when bStackTrace is
        ' set, otherwise the short form.
        Dim sNachricht As String = sText + ControlChars.NewLine + ControlChars.NewLine
        If bStackTrace Then
            sNachricht += Controller.ExceptionInBeschreibung(Exp)
        Else
            sNachricht += Controller.ExceptionInKurzBeschreibung(Exp)
        End If

        ' The assembled text goes to the plain Fehler overload, which builds the error title, so
        ' the title format lives in one place.
        Return Fehler(sNachricht, Buttons, Icon)
    End Function

    ''' <summary>
    ''' This mirrors the overload above, with Owner forwarded to the Owner overload of Fehler at the
    ''' end.
    ''' </summary>
    Public Shared Function Fehler(ByVal Owner As IWin32Window, ByVal sText As String, ByVal Exp As Exception, Optional ByVal bStackTrace As Boolean = False, Optional ByVal Buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal Icon As MessageBoxIcon = MessageBoxIcon.Exclamation) As DialogResult
        Dim sNachricht As String = sText + ControlChars.NewLine + ControlChars.NewLine
        If bStackTrace Then
            sNachricht += Controller.ExceptionInBeschreibung(Exp)
        Else
            sNachricht += Controller.ExceptionInKurzBeschreibung(Exp)
        End If

        Return Fehler(Owner, sNachricht, Buttons, Icon)
    End Function

    Public Shared Function StandardTitel() As String
        ' Before the controller is assigned, boxes get an empty title.
        If g_oAppController Is Nothing Then
            Return ""
        Else
            ' The name is read through the global controller on every call, so it is not cached
            ' between boxes.
            Return g_oAppController.oAnwendung.sName
        End If
    End Function

    ''' <summary>
    ''' This always shows an Info box with OK and fixed English text, not a resource string.
    ''' </summary>
    Public Shared Function NichtImplementiert() As DialogResult
        Return Info("Sorry. This feature has not been implemented yet.")
    End Function
End Class
