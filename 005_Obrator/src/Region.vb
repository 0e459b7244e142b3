' Fills a DevExpress image combo with every region in RegionCollection, using the description as
' text and the numeric code as value. It then shows 20 rows and selects the first item.
Imports DigitalTacho.FileTGD

Public Class Region

    Public Shared Sub FillCombo(ByVal myCombo As DevExpress.XtraEditors.ImageComboBoxEdit)
        Dim imageCollection As DevExpress.XtraEditors.Controls.ImageComboBoxItemCollection = myCombo.Properties.Items

        myCombo.Properties.Items.Clear()

        imageCollection.BeginUpdate()

        Dim myCollection As DigitalTacho.FileTGD.RegionCollection = New DigitalTacho.FileTGD.RegionCollection
        Try
            Dim i As Integer

            For i = 0 To myCollection.Count - 1
                imageCollection.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(myCollection(i).Description, myCollection(i).NumericCode, 0))
            Next
        Finally
            ' EndUpdate runs in Finally so the item list isn't left in update mode if reading the
            ' collection throws.
            imageCollection.EndUpdate()
        End Try

        myCombo.Properties.DropDownRows = 20
        myCombo.SelectedIndex = 0

    End Sub
End Class
