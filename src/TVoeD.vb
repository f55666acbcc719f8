''' <summary>
''' The properties a licence can grant (lizenz.PropertiesAsBool) and the edition read from them.
''' </summary>
Module TVoeD
    Friend Enum licenceProperties
        isBeamtenversion
        isAngestelltenversion
        Planungsbaustein
        landeslizenz
    End Enum

    ''' <summary>Sets GlobalVars.stufe to the edition the licence grants.</summary>
    Friend Sub ausbauStufe(ByVal lic As lizenz)
        If lic.PropertiesAsBool(licenceProperties.isBeamtenversion) Then
            GlobalVars.stufe = "Beamtenversion"
        ElseIf lic.PropertiesAsBool(licenceProperties.isAngestelltenversion) Then
            GlobalVars.stufe = "Angestelltenversion"
        Else
            GlobalVars.stufe = "Standard"
        End If
    End Sub
End Module
