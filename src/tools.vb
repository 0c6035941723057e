' Read-only shared list of EAN type choices, rebuilt on each get as an ArrayList of two-item
' ArrayLists holding a code string and its display label.
Partial Friend Class tools

    ''' <summary>
    ''' Typed as Object, so callers must cast to ArrayList to read the pairs.
    ''' </summary>
    Public Shared ReadOnly Property EAN_TYP() As Object
        Get
            Dim list As New ArrayList
            Dim pom As New ArrayList
            pom.Add("27") : pom.Add("27 - PLU/HMOTNOST") : list.Add(pom)
            ' A new pair list is needed before each Add; reusing pom would make every entry the
            ' same list holding all values.
            pom = New ArrayList
            pom.Add("11") : pom.Add("11 - PLU(6)/CENA(4)") : list.Add(pom)
            pom = New ArrayList
            pom.Add("12") : pom.Add("12 - PLU(5)/CENA(5)") : list.Add(pom)
            pom = New ArrayList
            pom.Add("13") : pom.Add("13 - PLU(4)/CENA(6)") : list.Add(pom)
            pom = New ArrayList
            pom.Add("14") : pom.Add("14 - PLU(3)/CENA(7)") : list.Add(pom)
            pom = New ArrayList
            pom.Add("15") : pom.Add("15 - PLU(6)/VAHA(4 X.XXX)") : list.Add(pom)
            pom = New ArrayList
            pom.Add("16") : pom.Add("16 - PLU(6)/VAHA(4 XX.XX)") : list.Add(pom)
            pom = New ArrayList
            pom.Add("17") : pom.Add("17 - PLU(6)/VAHA(5 XX.XXX)") : list.Add(pom)
            pom = New ArrayList
            pom.Add("18") : pom.Add("18 - PLU(6)/VAHA(5 XXXX.X)") : list.Add(pom)
            pom = New ArrayList
            pom.Add("19") : pom.Add("19 - PLU(6)/VAHA(5 XXXXX)") : list.Add(pom)


            Return list
        End Get
    End Property

End Class
