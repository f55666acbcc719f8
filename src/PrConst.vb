''' <summary>
''' Constant data of the program: the licensed customer and the pay-table regions.
''' </summary>
Module PrConst
    ''' <summary>The customer named in the licence, set by readLicenceProperties.</summary>
    Friend customer As String = ""

    ''' <summary>
    ''' Entry 0 is the federal pay table ("Bund", table anpassungenBund); the others are the
    ''' Länder as named in anpassungenland.
    ''' </summary>
    Friend bundesLand() As String

    Friend Sub init()
        bundesLand = {"Bund", "Baden-Württemberg", "Bayern", "Berlin", "Brandenburg", "Bremen", "Hamburg", "Hessen",
                      "Mecklenburg-Vorpommern", "Niedersachsen", "Nordrhein-Westfalen", "Rheinland-Pfalz", "Saarland",
                      "Sachsen", "Sachsen-Anhalt", "Schleswig-Holstein", "Thüringen"}
    End Sub
End Module
