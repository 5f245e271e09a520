''' <summary>
''' Optionen eines Jobs für 7-Zip-Archive
''' </summary>
Public Class Optionen7Zip
    Public KompressionsLevel As KompressionsLevel7Zip = KompressionsLevel7Zip.Normal

    ''' <summary>
    ''' Der Schalter für 7z, zB. "-mx5"
    ''' </summary>
    Public ReadOnly Property sKompressionsLevel() As String
        Get
            Select Case KompressionsLevel
                Case KompressionsLevel7Zip.Keine : Return "-mx0"
                Case KompressionsLevel7Zip.Schnell : Return "-mx1"
                Case KompressionsLevel7Zip.Maximal : Return "-mx7"
                Case KompressionsLevel7Zip.Ultra : Return "-mx9"
                Case Else : Return "-mx5"
            End Select
        End Get
    End Property
End Class
