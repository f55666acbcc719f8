''' <summary>
''' reportsVersionen lists report files separated by semicolons, each entry a file name and a
''' version separated by a comma.
''' </summary>
Module version
    'Revision 4.3 vom 20.01.2017 im Zuge der Geringverdienerregelung
    '20.01.2017 Änderung der Berechnung der Wartezeit
    'Revision 4.2 vom 10.01.2017: Änderungen im Zusammenhang mit der Umstellung auf das neue 
    'Versorgungskonzept (008) und der Berücksichtigung der Gehaltserhöhung am 01.08. bei best. Bundesländern
    '02.03.2013
    'Revision 4.1 vom 22.12.2011: Vektor Probe für Beamte hinzugefügt. Private Versorgung
    '01.08.2011
    'Revision 4.0 vom 10.05.2011 im Zuge der Beamtenregelung 1,775% zum Inkrafttreten der Versorgung auf 67 Jahre


    Friend reportsVersionen As String = "HPRP01.RPT,5.1;HPRP02.RPT,5.1;HPRP03.RPT,5.1;" 'danach wird klein geschrieben aber mit Komma getrennt  
End Module
