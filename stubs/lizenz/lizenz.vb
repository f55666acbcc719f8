''' <summary>
''' Stand-in for HPR's licence component (lizenz), which cannot be had. It refuses every licence:
''' no key, setting, date or argument makes CheckLicence succeed, and a licence string yields no
''' customer, no seats and no properties.
''' </summary>
Public Class lizenz
    ''' <summary>Reads nothing: no licence string is valid here.</summary>
    Public Sub extract_lizinfo(ByVal licence As String)
    End Sub

    Public Function isDemo() As Boolean
        Return False
    End Function

    Public ReadOnly Property customer As String
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property NoOfLicences As Integer
        Get
            Return 0
        End Get
    End Property

    Public Function PropertiesAsBool(ByVal licenceProperty As Integer) As Boolean
        Return False
    End Function

    ''' <summary>Always False: every licence is refused.</summary>
    Public Function CheckLicence(ByVal licence As String, ByVal product As String, ByVal online As Boolean) As Boolean
        Return False
    End Function

    ''' <summary>No licence is valid, so none is current.</summary>
    Public ReadOnly Property Expired As Boolean
        Get
            Return True
        End Get
    End Property
End Class
