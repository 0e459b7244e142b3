Public Class CreateComboPrimerDiaLaborable

    ''' <summary>
    ''' Fills the combo with the seven weekday names, Monday first, then selects DiaActual.
    ''' </summary>
    Public Shared Sub ColeccioPrimersDiesLaborables(ByVal Combo As DevExpress.XtraEditors.ComboBoxEdit, ByVal DiaActual As FirstDayOfWeek)
        'cridem la classe que se encarrega dels dies de la setmana
        Dim Dia As New DiasSemana

        'esborrem la collecio
        Combo.Properties.Items.Clear()

        'afegim els 7 dies de la setmana en ordre al combo
        Combo.Properties.Items.Add(Dia.getNomDiaSetmana(FirstDayOfWeek.Monday))
        Combo.Properties.Items.Add(Dia.getNomDiaSetmana(FirstDayOfWeek.Tuesday))
        Combo.Properties.Items.Add(Dia.getNomDiaSetmana(FirstDayOfWeek.Wednesday))
        Combo.Properties.Items.Add(Dia.getNomDiaSetmana(FirstDayOfWeek.Thursday))
        Combo.Properties.Items.Add(Dia.getNomDiaSetmana(FirstDayOfWeek.Friday))
        Combo.Properties.Items.Add(Dia.getNomDiaSetmana(FirstDayOfWeek.Saturday))
        Combo.Properties.Items.Add(Dia.getNomDiaSetmana(FirstDayOfWeek.Sunday))

        ' The index from getIndexDia is used as a position in this Monday-first list, so the order
        ' of the Adds above must not change.
        Combo.SelectedIndex = Dia.getIndexDia(DiaActual)

    End Sub

End Class
