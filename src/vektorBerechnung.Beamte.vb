' Declares a vector builder for this module that returns Nothing for every input, so callers
' receive no array from it.
Imports System.Data.OleDb
Imports planungsbaustein.PrAllg
Imports planungsbaustein.planungAnlegen

Partial Module vektorBerechnung
    Friend Function compute_beamtenVektor(eintrittDatum As Date, gebJahr As String, privBundesLand As String, txtSockelbetrag As String, privGebDat As Date, privRenteAb As String) As String(,)
        Return Nothing
    End Function
End Module
