' Shows when each Xofer record and each truck is next due for a download, in one grid with a
' colour and an optional filter by days left. getData reads both collections, turns every item
' into an inner DataRow, and binds the list to the grid. The grid events then work on each row's
' Days value: RowCellStyle colours it, ApplyDataFilter filters on it, and CustomColumnDisplayText
' changes how missing dates are shown. Comment edits are saved in two steps: Enter stores the old
' text, and Leave compares it with the new text before writing to a repository.
Option Compare Text

Imports DigitalData.Reports
Imports DigitalData
Imports System.ComponentModel
Imports DigitalData.Dominio


Public Class frmProximasDescargas

   Private myApp As App = App.GetInstance
   ''' <summary>
   ''' Holds the DataRow objects bound to GridDescargas. getData clears and refills the same
   ''' instance, so the grid keeps one data source.
   ''' </summary>
   Private llistaDades As New ArrayList

#Region " Inner Class"

   ''' <summary>
   ''' One grid line for either source. The grid columns and the "[Days]" filter find their values
   ''' by these property names, so renaming a property breaks the binding.
   ''' </summary>
   Private Class DataRow
      Private _Id As Integer = 0
      Private _Description As String = String.Empty
      Private _ExternalCode As String = String.Empty
      Private _Comments As String = String.Empty
      ''' <summary>
      ''' Assigning Nothing to a DateTime gives DateTime.MinValue, not a null value.
      ''' </summary>
      Private _LastDownloadDate As DateTime = Nothing
      Private _NextDownloadDate As DateTime = Nothing
      Private _Days As Integer = 0
      Private _Type As String
      Private _Fleet As String = String.Empty

      Public Property Id() As Integer
         Get
            Return _Id
         End Get
         Set(ByVal Value As Integer)
            _Id = Value
         End Set
      End Property
      Public Property Comments() As String
         Get
            Return _Comments
         End Get
         Set(ByVal Value As String)
            _Comments = Value
         End Set
      End Property
      Public Property ExternalCode() As String
         Get
            Return _ExternalCode
         End Get
         Set(ByVal Value As String)
            _ExternalCode = Value
         End Set
      End Property
      Public Property Description() As String
         Get
            Return _Description
         End Get
         Set(ByVal Value As String)
            _Description = Value
         End Set
      End Property
      Public Property LastDownloadDate() As DateTime
         Get
            Return _LastDownloadDate
         End Get
         Set(ByVal Value As DateTime)
            _LastDownloadDate = Value
         End Set
      End Property
      Public Property NextDownloadDate() As DateTime
         Get
            Return _NextDownloadDate
         End Get
         Set(ByVal Value As DateTime)
            _NextDownloadDate = Value
         End Set
      End Property
      Public Property Days() As Integer
         Get
            Return _Days
         End Get
         Set(ByVal Value As Integer)
            _Days = Value
         End Set
      End Property
      Public Property LineType() As String
         Get
            Return _Type
         End Get
         Set(ByVal Value As String)
            _Type = Value
         End Set
      End Property
      Public Property Fleet() As String
         Get
            Return _Fleet
         End Get
         Set(ByVal Value As String)
            _Fleet = Value
         End Set
      End Property

   End Class

#End Region

   ''' <summary>
   ''' DefineScreen runs here and again in the Load handler, so the styling and the data read happen
   ''' twice when the form opens.
   ''' </summary>
   Public Sub New()
      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

      'Add any initialization after the InitializeComponent() call.

      DefineScreen()

   End Sub

   Private Sub ProxDescar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      DefineScreen()
   End Sub

   Private Sub DefineScreen()

      ' Any exception from styling, reading the data or filtering is shown in a message box, and
      ' the form stays open with whatever data was loaded.
      Try

         Estil.Form(Me, Estil.eWindowState.FullScreen)
         Estil.Look(DefaultLookAndFeel1)
         ' CheckFilter.Text is used as a format pattern and filled with Option_ShowInfoLow, so its
         ' caption shows the day threshold that ApplyDataFilter uses.
         Estil.Grid(GridDescargas, True, True, False)

         '-- Veure limits del grid
         GridViewDescargas.OptionsView.ShowVertLines = False

         '-- Filter By Days
         CheckFilter.Text = String.Format(CheckFilter.Text, My.Settings.Option_ShowInfoLow.ToString)

         '-- Carrega les dades de l'informa
         getData()

         '-- Aplica el filtre primer
         ApplyDataFilter()

      Catch ex As Exception
         MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try

   End Sub

#Region " getData "

   ''' <summary>
   ''' Xofer rows are added first, then vehicles read with type Camion only. A collection read that
   ''' returns Nothing adds no rows.
   ''' </summary>
   Private Sub getData()

      Dim vList As XoferCollection
      Dim vLlistaVehicles As VehicleCollection

      llistaDades.Clear()

      vList = XoferCollection.DoRead(myApp.User, eActualSituation.Updated, Dominio.Flota.TODAS, True, True)
      If vList IsNot Nothing Then
         For i As Integer = 0 To vList.Count - 1
            Dim dr As DataRow = Me.getDadesFromXOF(vList(i))
            llistaDades.Add(dr)
         Next

      End If

      vLlistaVehicles = VehicleCollection.DoRead(myApp.User, _
                                                 eActualSituation.Updated, _
                                                 Dominio.Flota.TODAS, _
                                                 Dominio.Vehiculo.eVehicleType.Camion, _
                                                 True, _
                                                 False)
      If vLlistaVehicles IsNot Nothing Then
         For i As Integer = 0 To vLlistaVehicles.Count - 1
            Dim dr As DataRow = Me.getDadesFromVEH(vLlistaVehicles(i))
            llistaDades.Add(dr)
         Next

      End If

      If llistaDades IsNot Nothing Then
         GridDescargas.DataSource = llistaDades
      End If

   End Sub

   Private Function getDadesFromXOF(ByVal xof As DigitalData.Reports.Xofer) As DataRow
      Dim dr As New DataRow
      dr.Id = xof.Id
      dr.LineType = My.Resources.ObratorLocal.XOF
      dr.Description = xof.LargeName
      dr.Comments = xof.Comments
      dr.ExternalCode = xof.ExternalCode
      dr.LastDownloadDate = xof.LastTransferDate
      ' For example, a last transfer on 1 March with Option_ShowInfoXOF set to 28 gives a next
      ' date of 29 March.
      dr.NextDownloadDate = xof.LastTransferDate.AddDays(My.Settings.Option_ShowInfoXOF)
      ' This counts calendar days from today to the next date. If today is 20 March and the next
      ' date is 29 March, Days is 9. An overdue date gives a negative number.
      dr.Days = Convert.ToInt32(DateDiff(DateInterval.Day, Today, dr.NextDownloadDate))
      ' Fleet stays empty when the record belongs to the TODAS fleet.
      If xof.Flota.Id <> Dominio.Flota.TODAS.Id Then
         dr.Fleet = xof.Flota.Name
      End If
      Return dr
   End Function

   ''' <summary>
   ''' This mirrors getDadesFromXOF, but it takes the day offset from Option_ShowInfoVEH and uses
   ''' the licence plate as the description.
   ''' </summary>
   Private Function getDadesFromVEH(ByVal vehicle As Dominio.Vehiculo) As DataRow
      Dim dr As New DataRow
      dr.Id = vehicle.Id
      dr.LineType = My.Resources.ObratorLocal.VEH
      dr.Description = vehicle.Matricula
      dr.Comments = vehicle.Comments
      dr.ExternalCode = vehicle.ExternalCode
      dr.LastDownloadDate = vehicle.LastTransferDate
      dr.NextDownloadDate = vehicle.LastTransferDate.AddDays(My.Settings.Option_ShowInfoVEH)
      dr.Days = Convert.ToInt32(DateDiff(DateInterval.Day, Today, dr.NextDownloadDate))
      ' An IdFlota of -1 means no fleet, so Fleet is left empty. Any other id is looked up in the
      ' fleet cache to get its name.
      If vehicle.IdFlota <> -1 Then
         Dim vehicleFleet As Dominio.Flota = Dominio.Flota.Cache.All.FindById(vehicle.IdFlota)
         dr.Fleet = vehicleFleet.Name
      End If
      Return dr
   End Function

#End Region

   Private Sub CheckFilter_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckFilter.EditValueChanged
      Me.ApplyDataFilter()
   End Sub

   Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click

      Dim vReport As New EstilReportsGrid

      Dim reportTitle As String = My.Resources.ProxDescarLocal.ReportTitol
      vReport.EstandardFormat(reportTitle, Me.PrintableComponentLink1)

      ' Genera el document
      Me.PrintableComponentLink1.CreateDocument()
      DigitalReports.Util.PreviewReport(Me.PrintingSystem1, True)

   End Sub

   Private Sub GridView1_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles GridViewDescargas.RowCellStyle
      ' The focused row is left unstyled, so the grid's own selection appearance is kept.
      If e.RowHandle = GridViewDescargas.FocusedRowHandle Then Exit Sub '  Not applicable to the current row

      If e.Column.Name = colDataProximaDescarga.Name Then

         ' The colour comes from the row's Days value, not from the date shown in the cell.
         Dim expirationDays As Integer = Convert.ToInt32(GridViewDescargas.GetRowCellValue(e.RowHandle, colDies))
         Dim bkColor As Color

         '-- Set background color
         Select Case expirationDays
            ' Cases are tested in order and the first match wins. With thresholds of 7 and 15,
            ' Days of -2 or 3 gives ColorHigh, 10 gives ColorMedium, and 20 gives ColorLow.
            Case Is <= My.Settings.Option_ShowInfoHight ' días  
               bkColor = Common.ColorHigh
            Case Is <= My.Settings.Option_ShowInfoMiddle ' días  
               bkColor = Common.ColorMedium
            Case Else
               bkColor = Common.ColorLow
         End Select

         e.Appearance.ForeColor = bkColor
         ' The same colour is used at alpha 30 as a faint background behind text drawn in full
         ' colour.
         e.Appearance.BackColor = Color.FromArgb(30, bkColor)

      End If

   End Sub

   ''' <summary>
   ''' When the check is on and Option_ShowInfoLow is 30, the filter is "[Days] &lt;= 30". This
   ''' keeps rows due within 30 days and every overdue row.
   ''' </summary>
   Private Sub ApplyDataFilter()

      If CheckFilter.Checked = True Then
         Dim filter As String = "[Days] <= " & My.Settings.Option_ShowInfoLow.ToString

         GridViewDescargas.ActiveFilterString = filter
      Else
         GridViewDescargas.ActiveFilterString = String.Empty
      End If

      ' Groups are expanded again after the filter changes, so the rows that remain are visible.
      GridViewDescargas.ExpandAllGroups()

   End Sub

   ''' <summary>
   ''' Only the displayed text changes here. The bound dates and Days values stay as they are, so
   ''' sorting, filtering and colouring still use them.
   ''' </summary>
   Private Sub GridView1_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridViewDescargas.CustomColumnDisplayText

      Dim fieldName As String = e.Column.FieldName
      Select Case fieldName
         Case colDataProximaDescarga.FieldName
            '-- Per a que en el camp s'hi entri la data d'avui 
            If CDate(GridViewDescargas.GetRowCellValue(e.RowHandle, colDataUltimaDescarga.FieldName)) = Constants.DateNull Then
               e.DisplayText = Today.ToString("d")
            End If

         Case colDataUltimaDescarga.FieldName
            '-- Per a que es vegi vuit
            If CDate(GridViewDescargas.GetRowCellValue(e.RowHandle, colDataUltimaDescarga.FieldName)) = Constants.DateNull Then
               ' A missing last-download date is shown as a blank cell instead of the null date
               ' value.
               e.DisplayText = String.Empty
            End If

      End Select

   End Sub

   ' Desa l'últim valor del comentari per comprova si ha canviat.
   Private initialComment As String

   ''' <summary>
   ''' Enter must fire before Leave, because Leave compares the new text with the value stored here.
   ''' </summary>
   Private Sub commentTextEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles commentTextEdit.Enter
      ' Desa l'últim valor del comentari per comprova si ha canviat.
      initialComment = CType(sender, DevExpress.XtraEditors.TextEdit).EditValue.ToString
   End Sub

   Private Sub commentTextEdit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles commentTextEdit.Leave
      ' Actualitza el comentari a la base de dades.
      Dim newComment As String = CType(sender, DevExpress.XtraEditors.TextEdit).EditValue.ToString
      ' Option Compare Text makes this comparison ignore case, so an edit that only changes letter
      ' case is not saved.
      If newComment <> initialComment Then
         Dim focusedRow As DataRow = CType(GridViewDescargas.GetFocusedRow, DataRow)
         ' The row's LineType selects the repository. Any row that is not VEH is treated as a
         ' Xofer row.
         If focusedRow.LineType = My.Resources.ObratorLocal.VEH Then
            Dim rep As New Repository.VehiculoRepository(App.GetInstance.User)
            ' The update and commit run in one transaction. Any exception rolls it back and is
            ' reported to the user.
            rep.TransactionBegin()
            Try
               rep.UpdateVehiculoComment(focusedRow.Id, newComment)
               rep.TransactionCommit()
            Catch ex As Exception
               rep.TransactionRollback()
               MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
         Else
            ' Transportista
            Dim xoferRep As New Repository.ConductorRepository(App.GetInstance.User)
            ' The Xofer comment is saved the same way as the vehicle comment: inside a
            ' transaction, with a rollback and a message box if it fails.
            xoferRep.TransactionBegin()
            Try
               xoferRep.UpdateXoferComment(focusedRow.Id, newComment)
               xoferRep.TransactionCommit()
            Catch ex As Exception
               xoferRep.TransactionRollback()
               MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
         End If
      End If
   End Sub

End Class
