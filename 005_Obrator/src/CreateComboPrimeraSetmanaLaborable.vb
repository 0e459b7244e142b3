Public Class CreateComboPrimeraSetmanaLaborable

    ''' <summary>
    ''' Fills the combo with the three first-week rules and selects SetmanaActual.
    ''' </summary>
    Public Shared Sub ColeccioPrimeraSetmanaLaborable(ByVal Combo As DevExpress.XtraEditors.ComboBoxEdit, ByVal SetmanaActual As FirstWeekOfYear)
        'cridem la classe que se encarrega de les setmanes de l'any
        Dim Setmana As New SetmanaLaborable

        'esborrem la collecio
        Combo.Properties.Items.Clear()

        'afegim les 3 opcions de primera setmana en ordre al combo
        Combo.Properties.Items.Add(Setmana.getNomSetmana(FirstWeekOfYear.Jan1))
        Combo.Properties.Items.Add(Setmana.getNomSetmana(FirstWeekOfYear.FirstFourDays))
        Combo.Properties.Items.Add(Setmana.getNomSetmana(FirstWeekOfYear.FirstFullWeek))

        ' getIndexSetmana must follow the Jan1, FirstFourDays, FirstFullWeek order used above.
        Combo.SelectedIndex = Setmana.getIndexSetmana(SetmanaActual)

    End Sub

End Class
