' Resolves country names for display. It fills an image combo with every country in
' CountryCollection and maps a numeric country code to a name from the Obrator.Paises resources.
Option Compare Text

Imports System.Resources
Imports DigitalTacho.FileTGD
Imports System.Reflection

Public Class Pais

    ''' <summary>
    ''' Adds one item per country, with the description as text, the numeric code as value and image
    ''' index 0. It then shows 20 rows and selects the first item.
    ''' </summary>
    Public Shared Sub FillCombo(ByVal myCombo As DevExpress.XtraEditors.ImageComboBoxEdit)
        Dim imageCollection As DevExpress.XtraEditors.Controls.ImageComboBoxItemCollection = myCombo.Properties.Items
        myCombo.Properties.Items.Clear()

        imageCollection.BeginUpdate()

        Dim myCountryCollection As DigitalTacho.FileTGD.CountryCollection = New DigitalTacho.FileTGD.CountryCollection
        Try
            Dim i As Integer

            For i = 0 To myCountryCollection.Count - 1
                imageCollection.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(myCountryCollection(i).Description, myCountryCollection(i).NumericCode, 0))

            Next
        Finally
            ' EndUpdate sits in Finally so the item list isn't left suspended if reading the
            ' collection throws.
            imageCollection.EndUpdate()
        End Try

        myCombo.Properties.DropDownRows = 20
        myCombo.SelectedIndex = 0

    End Sub
    Public Shared Function GetNameCountryNum(ByVal _NationNumeric As Integer) As String
        Dim MyCountry As DigitalTacho.FileTGD.Country = DigitalTacho.FileTGD.Common.GetCountryFromNumericCode(_NationNumeric)
        ' An unknown numeric code gives an empty string.
        If MyCountry Is Nothing Then Return String.Empty

        Return GetCountryName(MyCountry.Code2)

    End Function

    Public Shared Function GetCountryName(ByVal iso2 As String) As String

        Dim result As String = String.Empty
        Dim resMan As New ResourceManager("Obrator.Paises", Assembly.GetExecutingAssembly())

        Try
            result = resMan.GetString(iso2)
            ' In VB, Nothing equals String.Empty here, so a missing key also triggers the
            ' fallback. For "FR", "FR" is tried first and then "_FR". Exceptions are swallowed,
            ' and if neither key is found the result can be Nothing.
            If result = String.Empty Then
                result = resMan.GetString("_" + iso2)
            End If
        Catch ex As Exception
            ' no se ha encontrado la cadena
        End Try

        Return result

    End Function
End Class
