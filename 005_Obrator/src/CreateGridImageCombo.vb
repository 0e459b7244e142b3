' Fills a DevExpress image combo editor with countries from the tachograph library's country
' collection, each paired with a flag image index. The constructor builds a fixed table mapping
' lowercase two-letter codes to the indices 0 to 50. setColeccioPaisosAmbBandera looks up each
' country's code in that table and adds only the countries it finds. The image index of each item
' is the number from the table, so flag images have to be stored in the order the table sets.
Imports DigitalTacho.FileTGD

Public Class CreateGridImageCombo
    ''' <summary>
    ''' Keys are lowercase two-letter codes and values are boxed Integers from 0 to 50, each code
    ''' listed once; Hashtable.Add would throw on a repeated key.
    ''' </summary>
    Private llista As New Hashtable

    Public Sub New()
        llista.Add("ad", 0)
        llista.Add("al", 1)
        llista.Add("am", 2)
        llista.Add("at", 3)
        llista.Add("az", 4)
        llista.Add("ba", 5)
        llista.Add("be", 6)
        llista.Add("bg", 7)
        llista.Add("by", 8)
        llista.Add("ch", 9)
        llista.Add("cs", 10)
        llista.Add("cy", 11)
        llista.Add("cz", 12)
        llista.Add("de", 13)
        llista.Add("dk", 14)
        llista.Add("ee", 15)
        llista.Add("es", 16)
        llista.Add("fi", 17)
        llista.Add("fo", 18)
        llista.Add("fr", 19)
        llista.Add("gb", 20)
        llista.Add("ge", 21)
        llista.Add("gr", 22)
        llista.Add("hr", 23)
        llista.Add("hu", 24)
        llista.Add("ie", 25)
        llista.Add("is", 26)
        llista.Add("it", 27)
        llista.Add("kz", 28)
        llista.Add("li", 29)
        llista.Add("lt", 30)
        llista.Add("lu", 31)
        llista.Add("lv", 32)
        llista.Add("mc", 33)
        llista.Add("md", 34)
        llista.Add("mk", 35)
        llista.Add("mt", 36)
        llista.Add("nl", 37)
        llista.Add("no", 38)
        llista.Add("pl", 39)
        llista.Add("pt", 40)
        llista.Add("ro", 41)
        llista.Add("ru", 42)
        llista.Add("se", 43)
        llista.Add("si", 44)
        llista.Add("sk", 45)
        llista.Add("sm", 46)
        llista.Add("tm", 47)
        llista.Add("tr", 48)
        llista.Add("ua", 49)
        llista.Add("va", 50)
    End Sub

    ''' <summary>
    ''' The items are cleared first, so calling this again rebuilds the list instead of appending to
    ''' it.
    ''' </summary>
    Public Sub setColeccioPaisosAmbBandera(ByRef combo As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox)
        Dim coleccio As CountryCollection = DigitalTacho.FileTGD.Common.Countries

        Dim longitud As Integer = coleccio.Count
        Dim nomPais As String
        Dim elementPais As DevExpress.XtraEditors.Controls.ImageComboBoxItem

        Dim num As Integer
        Dim i As Integer

        'preparem la collecio
        combo.Items.Clear()
        ' The loop starts at index 1, so the collection's item at index 0 is never added.
        For i = 1 To longitud - 1
            nomPais = Pais.GetCountryName(coleccio.Item(i).Code2)
            ' A Hashtable returns Nothing for a missing key rather than throwing, so an unknown
            ' code gets -1 and is skipped. For example, code "ES" is lowercased to "es" and gives
            ' index 16.
            If llista.Item(coleccio.Item(i).Code2.ToLower) Is Nothing Then
                num = -1
            Else
                num = CInt(llista.Item(coleccio.Item(i).Code2.ToLower))
            End If

            If num <> -1 Then
                ' The item shows the country name, holds the code as the collection spells it, not
                ' lowercased, and uses num as its image index.
                elementPais = New DevExpress.XtraEditors.Controls.ImageComboBoxItem(nomPais, coleccio.Item(i).Code2, num)
                combo.Items.Add(elementPais)
            End If

        Next

    End Sub
End Class
