''' <summary>
''' Holds one task's schedule (daily, weekly, monthly or every N minutes), stores it as a "Schedule"
''' XML element and computes the next run time from it. NachXML and VonXML are inverse: flags,
''' English weekday element names and a comma list of 1-based month days round-trip through them.
''' NaechsteAusfuehrungErmitteln resets the two temporary fields, then lets the daily, interval,
''' weekday and month-day branches offer candidates to NaechsteAusfuehrungSetzen, which keeps the
''' earliest. A time comes back only when bZyklisch is set and bAusfuehrbar holds; otherwise the
''' result is DateTime.MinValue.
''' </summary>
Public Class Ausfuehrung

	''' <summary>
	''' Selects which branch of bAusfuehrbar and NaechsteAusfuehrungErmitteln applies; written to
	''' XML as its integer value.
	''' </summary>
	Public AusfuehrungsArt As AusfuehrungsTyp
	''' <summary>
	''' Earliest moment to schedule from; a past value is replaced by Now when computing, and the
	''' XML keeps it only to the minute.
	''' </summary>
	Public dtAusfuehrungsStart As DateTime
	''' <summary>
	''' Used only by the Intervall type, where the next run is Now plus this many minutes.
	''' </summary>
	Public nIntervall As Integer		'Alle x-Minuten
	''' <summary>
	''' Master switch: while False, bAusfuehrbar is False and no next run is computed, whatever else
	''' is set.
	''' </summary>
	Public bZyklisch As Boolean
	Public bBeimStarten As Boolean
	''' <summary>
	''' Time of day for daily runs; only hours and minutes survive NachXML.
	''' </summary>
	Public ZeitTaeglich As TimeSpan
	''' <summary>
	''' One time of day shared by every selected month day.
	''' </summary>
	Public ZeitMonatlich As TimeSpan

	''' <summary>
	''' Seven entries indexed by the Tage values, Monday first, each with its own time and flag.
	''' </summary>
	Public oTage(6) As AusfuehrungsTag
	''' <summary>
	''' Thirty-one entries where index i stands for day i+1 of the month.
	''' </summary>
	Public oMonatsTage(30) As AusfuehrungsTag

	''' <summary>Temporäres Feld</summary>
	Private m_dtTestStart As DateTime
	''' <summary>Temporäres Feld</summary>
	Private m_dtNaechsteAusfuehrung As DateTime

	Public Sub New()
		Init()
	End Sub

	''' <summary>
	''' Initialisiert die Ausführungsdaten
	''' </summary>
	Public Sub Init()
		Dim i As Integer
		' Defaults give a daily run at midnight that is not periodical, so a fresh instance is not
		' executable yet.
		AusfuehrungsArt = AusfuehrungsTyp.Taeglich
		dtAusfuehrungsStart = Now
		nIntervall = 60  'Jede Stunde
		bZyklisch = False
		bBeimStarten = True
		ZeitTaeglich = TimeSpan.Zero
		ZeitMonatlich = TimeSpan.Zero
		' Every day object is replaced, so calling Init again also clears all selections and
		' times; later code reads these entries without a Nothing check.
		For i = 0 To UBound(oTage)
			oTage(i) = New AusfuehrungsTag
		Next i
		For i = 0 To UBound(oMonatsTage)
			oMonatsTage(i) = New AusfuehrungsTag
		Next
	End Sub

	Public ReadOnly Property bAusfuehrbar() As Boolean
		Get
			Dim i As Integer
			bAusfuehrbar = False
			' Only periodical schedules count; a type value outside the four cases falls through
			' with False.
			If bZyklisch Then
				Select Case AusfuehrungsArt
					Case AusfuehrungsTyp.Taeglich, AusfuehrungsTyp.Intervall
						bAusfuehrbar = True
					' Without a selected day the weekly and monthly searches would find nothing,
					' so such schedules are not executable.
					Case AusfuehrungsTyp.Woechentlich
						'Mindestesn ein Wochentag muss gesetzt sein
						For i = 0 To UBound(oTage)
							If oTage(i).bAusfuehren Then
								bAusfuehrbar = True
								Exit For
							End If
						Next i
					Case AusfuehrungsTyp.Monatlich
						'Mindestesn ein Monatstag muss gesetzt sein
						For i = 0 To UBound(oMonatsTage)
							If oMonatsTage(i).bAusfuehren Then
								bAusfuehrbar = True
								Exit For
							End If
						Next i
				End Select
			End If
		End Get
	End Property

#Region "XML-Funktionen"
	''' <summary>
	''' Erzeugt ein XML-Node mit allen Ausführungsdaten
	''' </summary>
	Public Function NachXML(ByVal oXMLDocument As System.Xml.XmlDocument) As System.Xml.XmlElement
		Dim oScheduleTypeXMLElement, oTageXMLElement As System.Xml.XmlElement
		Dim i As Integer, sMonate As String

		'Task zyklisch ausführen ?
		oScheduleTypeXMLElement = oXMLDocument.CreateElement("Schedule")
		' Flags become "1" or "0"; VonXML treats anything but "1" as False.
		oScheduleTypeXMLElement.SetAttribute("OnStartup", CStr(IIf(bBeimStarten, "1", "0")))
		oScheduleTypeXMLElement.SetAttribute("Periodical", CStr(IIf(bZyklisch, "1", "0")))
		oScheduleTypeXMLElement.SetAttribute("Type", CStr(AusfuehrungsArt))

		' Seconds are dropped; this pattern must match the ParseExact format in VonXML.
		oScheduleTypeXMLElement.SetAttribute("StartTime", dtAusfuehrungsStart.ToString("yyyyMMddHHmm"))
		oScheduleTypeXMLElement.SetAttribute("DailyTime", UhrzeitString(ZeitTaeglich))
		oScheduleTypeXMLElement.SetAttribute("MonthlyTime", UhrzeitString(ZeitMonatlich))
		oScheduleTypeXMLElement.SetAttribute("Interval", nIntervall.ToString)

		'Welche Tage ist gesetzt ?
		oTageXMLElement = oXMLDocument.CreateElement("Days")
		oScheduleTypeXMLElement.AppendChild(oTageXMLElement)

		' Fixed English element names; VonXML maps them back by their position from Monday to
		' Sunday.
		TagesEintragErzeugen("Monday", oTage(Tage.Montag), oXMLDocument, oTageXMLElement)
		TagesEintragErzeugen("Tuesday", oTage(Tage.Dienstag), oXMLDocument, oTageXMLElement)
		TagesEintragErzeugen("Wednesday", oTage(Tage.Mittwoch), oXMLDocument, oTageXMLElement)
		TagesEintragErzeugen("Thursday", oTage(Tage.Donnerstag), oXMLDocument, oTageXMLElement)
		TagesEintragErzeugen("Friday", oTage(Tage.Freitag), oXMLDocument, oTageXMLElement)
		TagesEintragErzeugen("Saturday", oTage(Tage.Samstag), oXMLDocument, oTageXMLElement)
		TagesEintragErzeugen("Sunday", oTage(Tage.Sonntag), oXMLDocument, oTageXMLElement)

		'Welche Monatstage sind gesetzt ?
		Dim oMonth As System.Xml.XmlElement

		sMonate = ""
		' Builds a comma list of 1-based days, e.g. indices 0 and 14 selected give "1,15"; no
		' selection gives an empty Month element.
		For i = 0 To UBound(oMonatsTage)
			If oMonatsTage(i).bAusfuehren Then
				If sMonate.Length > 0 Then
					sMonate &= ","
				End If
				sMonate &= CStr(i + 1)
			End If
		Next i
		oMonth = oXMLDocument.CreateElement("Month")
		oMonth.InnerText = sMonate
		oScheduleTypeXMLElement.AppendChild(oMonth)
		Return oScheduleTypeXMLElement
	End Function

	''' <summary>
	''' Writes one weekday as an element named sName whose text is the "HH:MM" time and whose
	''' Selected attribute carries the flag.
	''' </summary>
	Private Sub TagesEintragErzeugen(ByVal sName As String, ByVal oAusfuehrungsTag As AusfuehrungsTag, ByVal oConfigDatei As System.Xml.XmlDocument, ByVal oDaysXMLElement As System.Xml.XmlElement)
		Dim oXMLElement As System.Xml.XmlElement
		Dim sZeit As String

		oXMLElement = oConfigDatei.CreateElement(sName)
		sZeit = UhrzeitString(oAusfuehrungsTag.AusfuehrungsZeit)
		oXMLElement.InnerText = sZeit
		oXMLElement.SetAttribute("Selected", CStr(IIf(oAusfuehrungsTag.bAusfuehren, "1", "0")))
		oDaysXMLElement.AppendChild(oXMLElement)
	End Sub

	''' <summary>
	''' Liest die Ausführungsdaten aus einem mit NachXML erzeugten Element
	''' </summary>
	Public Sub VonXML(ByVal oScheduleTypeXMLElement As System.Xml.XmlElement)
		Dim oXMLNode As System.Xml.XmlNode
		Dim i As Integer, sMonate() As String

		' Missing attributes read as empty strings: flags become False, while CInt and ParseExact
		' throw on an empty or malformed value.
		bBeimStarten = (oScheduleTypeXMLElement.GetAttribute("OnStartup") = "1")
		bZyklisch = (oScheduleTypeXMLElement.GetAttribute("Periodical") = "1")
		AusfuehrungsArt = CInt(oScheduleTypeXMLElement.GetAttribute("Type"))
		dtAusfuehrungsStart = DateTime.ParseExact(oScheduleTypeXMLElement.GetAttribute("StartTime"), "yyyyMMddHHmm", Globalization.CultureInfo.InvariantCulture)
		ZeitTaeglich = ZeitNachTimespan(oScheduleTypeXMLElement.GetAttribute("DailyTime"))
		ZeitMonatlich = ZeitNachTimespan(oScheduleTypeXMLElement.GetAttribute("MonthlyTime"))
		nIntervall = CInt(oScheduleTypeXMLElement.GetAttribute("Interval"))

		' Only the Days and Month children are read; other names are ignored.
		For Each oXMLNode In oScheduleTypeXMLElement.ChildNodes
			Select Case oXMLNode.Name
				Case "Days"
					For Each oTagNode As System.Xml.XmlElement In oXMLNode.ChildNodes
						' The position in this list is the oTage index, so Monday lands at 0 and
						' Sunday at 6; unknown names give -1 and are skipped, and weekdays absent
						' from the XML keep their previous values.
						i = Array.IndexOf(New String() {"Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday"}, oTagNode.Name)
						If i >= 0 Then
							oTage(i).AusfuehrungsZeit = ZeitNachTimespan(oTagNode.InnerText)
							oTage(i).bAusfuehren = (oTagNode.GetAttribute("Selected") = "1")
						End If
					Next
				Case "Month"
					' Unlike weekdays, every month day is rewritten, so days missing from the list
					' are cleared; matching is exact text, so "1,15" sets indices 0 and 14.
					sMonate = oXMLNode.InnerText.Split(","c)
					For i = 0 To UBound(oMonatsTage)
						oMonatsTage(i).bAusfuehren = (Array.IndexOf(sMonate, CStr(i + 1)) >= 0)
					Next i
			End Select
		Next
	End Sub

#End Region

#Region "Ermittlung der nächsten Ausführungszeit"
	''' <summary>
	''' Liefert einen String der Art "HH:MM" für die Ausführungszeit
	''' </summary>
	Private Function UhrzeitString(ByVal oTimeSpan As TimeSpan) As String
		' Only Hours and Minutes are used, so 7h 5m gives "07:05" and whole days in the TimeSpan
		' are lost.
		Return oTimeSpan.Hours.ToString("00") & ":" & oTimeSpan.Minutes.ToString("00")
	End Function

	''' <summary>
	''' Liefert einen TimeSpan aus einem Uhrzeitstring vom Typ HH:MM
	''' </summary>
	Private Function ZeitNachTimespan(ByVal sZeit As String) As TimeSpan
		' Empty or unparsable text yields TimeSpan.Zero, i.e. midnight, instead of an exception.
		Try
			Return TimeSpan.Parse(sZeit)
		Catch ex As Exception
			Return TimeSpan.Zero
		End Try
	End Function

	Private Function NaechsteAusfuehrungSetzen(ByVal dtDatum As DateTime) As Boolean
		' MinValue marks that nothing was found yet; after that only an earlier candidate replaces
		' the stored one, so the minimum over all calls wins.
		If (m_dtNaechsteAusfuehrung = DateTime.MinValue) Or (dtDatum < m_dtNaechsteAusfuehrung) Then
			m_dtNaechsteAusfuehrung = dtDatum
		End If
	End Function

	''' <summary>
	''' Walks forward a day at a time, keeping the time of day, until the date has the wanted
	''' weekday and lies after Now; e.g. a Wednesday 09:00 candidate checked on Wednesday at 10:00
	''' moves to the following Wednesday 09:00.
	''' </summary>
	Private Function NaechstenWochentagErmitteln(ByVal dtAbDatum As DateTime, ByVal Wochentag As DayOfWeek) As DateTime
		Dim dtTest As DateTime

		dtTest = dtAbDatum
		Do
			If (dtTest.DayOfWeek = Wochentag) AndAlso (dtTest > Now) Then
				Exit Do
			End If
			dtTest = dtTest.AddDays(1)
		Loop Until False

		Return dtTest
	End Function

	''' <summary>
	''' Same day-by-day walk for a month day, with the wanted day clamped to the length of the month
	''' being tested, so day 31 matches April 30 and February 28 or 29.
	''' </summary>
	Private Function NaechstenMonatstagErmitteln(ByVal dtAbDatum As DateTime, ByVal Tag As Integer) As DateTime
		Dim dtTest As DateTime
		Dim nTag As Integer

		dtTest = dtAbDatum
		Do
			'Ist der gesuchte Monatstag (Korrigiert) = dem Tag in der Iteration ?
			nTag = Tag
			If nTag > Date.DaysInMonth(dtTest.Year, dtTest.Month) Then
				nTag = Date.DaysInMonth(dtTest.Year, dtTest.Month)
			End If

			'Wenn dem so ist, ist die Ausführung gefunden, vorausgesetzt der Monatstag ist noch nicht vorbei (Muss vor "Jetzt zu liegen kommen)
			If (dtTest.Day = nTag) AndAlso (dtTest > Now) Then
				Exit Do
			End If
			dtTest = dtTest.AddDays(1)
		Loop Until False

		Return dtTest
	End Function

	''' <summary>
	''' Ermitteln, wann die nächste Ausführung stattfinden wird.
	''' </summary>
	''' <remarks>Liefert DatetimeMin, wenn keine Ausführung geplant ist.</remarks>
	Public Function NaechsteAusfuehrungErmitteln() As DateTime
		Dim dtAktuellerTest As DateTime
		Dim i As Integer

		' The reset is needed because the helpers only ever lower this field, so a value from an
		' earlier call would otherwise survive.
		m_dtNaechsteAusfuehrung = DateTime.MinValue

		'Wenn DTStart in die Vergangenheit zeigt, nehmen wir den jetzigen Zeitpunkt als Startpunkt
		If dtAusfuehrungsStart < Now Then
			m_dtTestStart = Now
		Else
			m_dtTestStart = dtAusfuehrungsStart
		End If

		dtAktuellerTest = m_dtTestStart

		If Me.bAusfuehrbar Then
			Select Case AusfuehrungsArt
				Case AusfuehrungsTyp.Taeglich
					'Ermittelt den nächsten Zeitpunkt der sich durch +1Tag ergibt, 
					'und der für die Ausführung geeignet ist.
					dtAktuellerTest = m_dtTestStart.Date.Add(ZeitTaeglich)
					' Example: test start 14:30 with ZeitTaeglich 08:00 gives today 08:00, which
					' is earlier, so tomorrow 08:00 is used; a time equal to the test start is
					' kept.
					While dtAktuellerTest < m_dtTestStart
						dtAktuellerTest = dtAktuellerTest.AddDays(1)
					End While
					NaechsteAusfuehrungSetzen(dtAktuellerTest)

				Case AusfuehrungsTyp.Woechentlich
					'Für jeden Wochentag die nächste DateTime ermitteln
					Dim d As Tage
					'Der wochentag fängt mit 0 an
					For d = Tage.Montag To Tage.Sonntag
						' Each selected weekday offers its own next date; unselected days offer
						' nothing.
						WochentagSetzen(d)
					Next d
				Case AusfuehrungsTyp.Monatlich
					For i = 0 To UBound(oMonatsTage)
						MonatstagSetzen(i)
					Next i
				Case AusfuehrungsTyp.Intervall
					' True only when dtAusfuehrungsStart lies in the future, which then is the
					' first run; otherwise the run is Now plus nIntervall minutes, e.g. 60 gives
					' one hour from now.
					If m_dtTestStart > Now Then
						dtAktuellerTest = m_dtTestStart
					Else
						dtAktuellerTest = m_dtTestStart.AddMinutes(nIntervall)
					End If
					NaechsteAusfuehrungSetzen(dtAktuellerTest)
			End Select
		End If

		NaechsteAusfuehrungErmitteln = m_dtNaechsteAusfuehrung
	End Function

	''' <summary>
	''' Setzt die nächste Ausführung für den Wochentag
	''' </summary>
	Private Sub WochentagSetzen(ByVal Wochentag As Tage)
		Dim oAusfuehrungsTag As AusfuehrungsTag
		Dim dtZeitstempel As DateTime

		' The candidate starts on the test start date at this weekday's own time;
		' NaechstenWochentagErmitteln then moves it to the right weekday.
		oAusfuehrungsTag = oTage(Wochentag)
		If oAusfuehrungsTag.bAusfuehren Then
			'Mit der StartZeit versehen
			dtZeitstempel = m_dtTestStart.Date.Add(oAusfuehrungsTag.AusfuehrungsZeit)
			NaechsteAusfuehrungSetzen(NaechstenWochentagErmitteln(dtZeitstempel, WochentagNachDayOfWeek(Wochentag)))
		End If
	End Sub

	''' <summary>
	''' Setzt die nächste Ausführung des gewünschten Monatstagtage
	''' </summary>
	Private Sub MonatstagSetzen(ByVal Tag As Integer)
		Dim oAusfuehrungstag As AusfuehrungsTag
		Dim dtZeitstempel As DateTime

		oAusfuehrungstag = oMonatsTage(Tag)
		If oAusfuehrungstag.bAusfuehren Then
			'Mit der StartZeit versehen
			dtZeitstempel = m_dtTestStart.Date.Add(ZeitMonatlich)
			' Tag is the 0-based index, so day Tag+1 is searched, always at the shared
			' ZeitMonatlich.
			NaechsteAusfuehrungSetzen(NaechstenMonatstagErmitteln(dtZeitstempel, Tag + 1))
		End If
	End Sub

	''' <summary>
	''' Converts the Monday-first Tage values to .NET DayOfWeek, where Sunday is 0, so the weekday
	''' search compares the right days.
	''' </summary>
	Public Shared Function WochentagNachDayOfWeek(ByVal Wochentag As Tage) As DayOfWeek
		Select Case Wochentag
			Case Tage.Montag
				Return DayOfWeek.Monday
			Case Tage.Dienstag
				Return DayOfWeek.Tuesday
			Case Tage.Mittwoch
				Return DayOfWeek.Wednesday
			Case Tage.Donnerstag
				Return DayOfWeek.Thursday
			Case Tage.Freitag
				Return DayOfWeek.Friday
			Case Tage.Samstag
				Return DayOfWeek.Saturday
			Case Tage.Sonntag
				Return DayOfWeek.Sunday
		End Select
	End Function
#End Region

End Class
