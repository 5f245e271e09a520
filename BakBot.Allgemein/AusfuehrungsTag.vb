''' <summary>
''' Pairs a selection flag with a time of day for one schedule day.
''' </summary>
Public Class AusfuehrungsTag
	Public bAusfuehren As Boolean
	Public AusfuehrungsZeit As TimeSpan

	Public Sub New()
		bAusfuehren = False
		AusfuehrungsZeit = TimeSpan.Zero
	End Sub
End Class
