Namespace Reports

    ''' <summary>
    ''' Which drivers or vehicles a report reads: Enabled are those with the company today,
    ''' Disabled those that are not, All (or any other value) applies no filter.
    ''' </summary>
    Public Enum eActualSituation As Integer
        All = 0
        Enabled = 1
        Disabled = 2
        QUALSEVOL = All
        Todos = All
        eActivo = Enabled
        Activos = Enabled
        OnlyActives = Enabled
        [On] = Enabled
        Updated = Enabled
    End Enum

End Namespace
