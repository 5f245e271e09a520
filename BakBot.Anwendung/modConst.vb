''' <summary>
''' Image indices for four service states, plus the two directions for moving data between a form
''' and storage.
''' </summary>
Public Module modConst
	Friend Enum ImgIndexAnwendung
		ServiceGestartet = 0
		ServiceGestoppt = 1
		ServiceNichtInstalliert = 2
		ServiceUnbekannt = 3
	End Enum

	Public Enum FormularTransferModus
		FormularInSpeicher
		SpeicherInFormular
	End Enum

End Module
