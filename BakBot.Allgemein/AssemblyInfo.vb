''' <summary>
''' Liefert Informationen über die Anwendung
''' </summary>
Public Class AssemblyInfo
	Private myType As Type

	Public Sub New()
		myType = GetType(BBAnwendung)
	End Sub

#Region " Eigenschaften-Deklarationen "
	''' <summary>
	''' Name der Assembly
	''' </summary>
	Public ReadOnly Property AsmName() As String
		Get
			Return myType.Assembly.GetName().Name
		End Get
	End Property

	''' <summary>
	''' Vollständiger Name der Assembly
	''' </summary>
	Public ReadOnly Property AsmFQName() As String
		Get
			Return myType.Assembly.GetName().FullName
		End Get
	End Property


	''' <summary>
	''' Pfad und Name der Anwendung, einschließlich der Dateiendung
	''' </summary>
	Public ReadOnly Property CodeBase() As String
		Get
			Return myType.Assembly.CodeBase
		End Get
	End Property

	'Beschreibende Eigenschaften
	Public ReadOnly Property Copyright() As String
		Get
			Dim t As Type, o As Object(), copy As System.Reflection.AssemblyCopyrightAttribute
			t = GetType(System.Reflection.AssemblyCopyrightAttribute)
			o = myType.Assembly.GetCustomAttributes(t, False)
			copy = CType(o(0), System.Reflection.AssemblyCopyrightAttribute)
			Return copy.Copyright
		End Get
	End Property

	Public ReadOnly Property Company() As String
		Get
			Dim t As Type, o As Object(), comp As System.Reflection.AssemblyCompanyAttribute
			t = GetType(System.Reflection.AssemblyCompanyAttribute)
			o = myType.Assembly.GetCustomAttributes(t, False)
			comp = CType(o(0), System.Reflection.AssemblyCompanyAttribute)
			Return comp.Company
		End Get
	End Property

	Public ReadOnly Property Description() As String
		Get
			Dim t As Type, o As Object(), descr As System.Reflection.AssemblyDescriptionAttribute
			t = GetType(System.Reflection.AssemblyDescriptionAttribute)
			o = myType.Assembly.GetCustomAttributes(t, False)
			descr = CType(o(0), System.Reflection.AssemblyDescriptionAttribute)
			Return descr.Description
		End Get
	End Property

	Public ReadOnly Property Product() As String
		Get
			Dim t As Type, o As Object(), prod As System.Reflection.AssemblyProductAttribute
			t = GetType(System.Reflection.AssemblyProductAttribute)
			o = myType.Assembly.GetCustomAttributes(t, False)
			prod = CType(o(0), System.Reflection.AssemblyProductAttribute)
			Return prod.Product
		End Get
	End Property

	Public ReadOnly Property Title() As String
		Get
			Dim t As Type, o As Object(), titel As System.Reflection.AssemblyTitleAttribute
			t = GetType(System.Reflection.AssemblyTitleAttribute)
			o = myType.Assembly.GetCustomAttributes(t, False)
			titel = CType(o(0), System.Reflection.AssemblyTitleAttribute)
			Return titel.Title
		End Get
	End Property

	''' <summary>
	''' Name und Version der Anwendung
	''' </summary>
	Public ReadOnly Property Version() As String
		Get
			'Versionsinformation für die Assembly, 
			'der momentan instanziierten Klasse generieren.
			Dim vers As System.Version = myType.Assembly.GetName().Version
			Return vers.Major & "." & Format(vers.Minor, "00") & "." & vers.Build
		End Get
	End Property

	''' <summary>
	''' Nur den haupt und unterversionsnummer der Anwendung
	''' </summary>
	Public ReadOnly Property VersionKurz() As String
		Get
			'Versionsinformation für die Assembly, 
			'der momentan instanziierten Klasse generieren.
			With myType.Assembly.GetName().Version
				Return .Major & "." & Format(.Minor, "00")
			End With
		End Get
	End Property

#End Region


End Class
