' Lists active drivers in a grid, each one a visualXofer row snapshot of a
' DigitalData.Reports.Xofer read by RefrescarDatos. A check-mark selection column, added on load
' only when the database is connected, drives two bulk actions. One assigns a fleet to every
' checked driver in one transaction; the other unifies exactly two checked drivers. Pending
' notices loaded once in the constructor tint matching rows and, on each selection change, can
' lock fleet assignment. Creating, editing or unifying drivers reloads the whole grid, and closing
' the form clears the driver cache.
Option Compare Text

Imports DigitalData.Reports
Imports DevExpress.XtraEditors.Repository
Imports Toolbox = Obrator.Toolbox

Public Class mantConductoresMaster

#Region "DEFINES"

	''' <summary>
	''' Grid row built once from a driver by copying its fields, so binding reads plain values. Only
	''' the fleet id can change afterwards, and the source object is kept so pending notices can be
	''' matched against it.
	''' </summary>
	Private Class visualXofer
		Public ReadOnly Property Id() As Integer
			Get 
				Return _Id
			End Get
		End Property
		Public ReadOnly Property BirthDate() As Date
			Get 
				Return _BirthDate
			End Get
		End Property
		Public ReadOnly Property ExpireDate() As Date
			Get 
				Return _ExpireDate
			End Get
		End Property
		Public ReadOnly Property FirstNames() As String
			Get 
				Return _FirstNames
			End Get
		End Property
		Public ReadOnly Property Surname() As String
			Get 
				Return _Surname
			End Get
		End Property
		Public ReadOnly Property CardNumber14() As String
			Get 
				Return _CardNumber14
			End Get
		End Property
		Public ReadOnly Property ExternalCode() As String
			Get 
				Return _ExternalCode
			End Get
		End Property
        Public ReadOnly Property IdFlota() As Integer
            Get
                Return _IdFlota
            End Get
        End Property
		Public ReadOnly Property CompanyOutDate() As Date
			Get 
				Return _CompanyOutDate
			End Get
		End Property
		Public ReadOnly Property CompanyInDate() As Date
			Get 
				Return _CompanyInDate
			End Get
		End Property
		Public ReadOnly Property EMailContact() As String
			Get 
				Return _EMailContact
			End Get
		End Property
		Public ReadOnly Property PhoneContact() As String
			Get 
				Return _PhoneContact
			End Get
		End Property
		Public ReadOnly Property EnviarAvisos() As Boolean
			Get 
				Return _EnviarAvisos
			End Get
		End Property
		Public ReadOnly Property OriginalXofer() As DigitalData.Reports.Xofer
			Get 
				Return m_originalXofer
			End Get
		End Property

		Public ReadOnly _Id As Integer
		Public ReadOnly _BirthDate As Date
		Public ReadOnly _FirstNames As String
		Public ReadOnly _Surname As String
		Public ReadOnly _CardNumber14 As String
		Public ReadOnly _ExpireDate As Date
        Private _IdFlota As Integer
		Public ReadOnly _ExternalCode As String
		Public ReadOnly _CompanyInDate As Date
		Public ReadOnly _CompanyOutDate As Date
		Public ReadOnly _EMailContact As String
		Public ReadOnly _PhoneContact As String
        Public ReadOnly _EnviarAvisos As Boolean
        Private m_originalXofer As DigitalData.Reports.Xofer

		Public Sub New(ByVal _item As DigitalData.Reports.Xofer)
			m_originalXofer = _item
			_Id = _item.Id
			_BirthDate = _item.BirthDate
			_FirstNames = _item.FirstNames
			_Surname = _item.Surname
			_CardNumber14 = _item.CardNumber14
			_ExpireDate = _item.ExpireDate
            ' Dereferences the driver's Flota, so every driver passed in must have one set.
            _IdFlota = _item.Flota.Id
			_ExternalCode = _item.ExternalCode
			_CompanyInDate = _item.CompanyInDate
			_CompanyOutDate = _item.CompanyOutDate
			_PhoneContact = _item.VisualContactPhoneNumber
			_EMailContact = _item.VisualContactEMail
            _EnviarAvisos = _item.EnvioDeAvisos
		End Sub

        ''' <summary>
        ''' Called only after the new fleet has been committed, so the row shows it without
        ''' rereading drivers.
        ''' </summary>
        Public Sub UpdateFlotaId(ByVal idFlota As Integer)

            _IdFlota = idFlota

        End Sub

	End Class

	''' <summary>
	''' Displays the localized "more" word through ToString while keeping its row reachable through
	''' Buffer.
	''' </summary>
	Private Class CustomLinkColumnValue
		Public Buffer As mantConductoresMaster.visualXofer

		Public Sub New(ByVal _Buffer As mantConductoresMaster.visualXofer)
			Buffer = _Buffer
		End Sub

		Public Overrides Function ToString() As String
			Return My.Resources.resmantConductores.MoreWord
		End Function
	End Class

#End Region

#Region "GRID COLUMN CHOICES"

	''' <summary>
	''' Stays Nothing if the form loads without a database connection; the fleet and unify buttons
	''' test for that before using it.
	''' </summary>
	Private WithEvents gridCheckMarks As GridCheckMarksSelection

#End Region

#Region "PENDING ENVIO AVISOS"

	''' <summary>
	''' Read once, never refreshed by RefrescarDatos, so the row tinting and the fleet-button lock
	''' reflect the notices pending when the form was built.
	''' </summary>
	Private m_enviosPendientes As DigitalData.Dominio.Aviso.Collection

#End Region

#Region "CONSTRUCTOR"

	Public Sub New()
		MyBase.New()
		InitializeComponent()
		'
		DefineScreen()
		iStatus.Text = String.Empty
		' Only notices that use the fleet contact are kept.
		m_enviosPendientes = DigitalData.Dominio.Aviso.LoadByPendingToSend().FilterByUseFlotaContact()
	End Sub

#End Region

#Region "FORM EVENTS"

    ''' <summary>
    ''' Xofer.Cache is reached through the type rather than this form, so it is emptied here when
    ''' the form goes away.
    ''' </summary>
    Private Sub mantConductoresMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Limpia la caché de conductores.

        DigitalData.Reports.Xofer.Cache.Clear()

    End Sub

	Private Sub mantConductoresExplorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		'
		DefineScreen()
		'
		If Not App.GetInstance.IsDBConnected Then
			' Leaves the grid unbound and gridCheckMarks Nothing.
			Return
		End If
		'
		RefrescarDatos()
		'
		gridCheckMarks = New GridCheckMarksSelection(gridView)
        gridCheckMarks.CheckMarkColumn.VisibleIndex = 0
		' Whatever column is last in the Columns collection at this point becomes editable, with a
		' fixed width the user cannot resize.
		gridView.Columns(gridView.Columns.Count - 1).OptionsColumn.AllowEdit = True
        gridView.Columns(gridView.Columns.Count - 1).OptionsColumn.FixedWidth = True
        gridView.Columns(gridView.Columns.Count - 1).OptionsColumn.AllowSize = False

	End Sub

	''' <summary>
	''' Either every checked driver gets the chosen fleet or none does. Each stored record is found,
	''' given the fleet, checked and saved inside one transaction. An ApplicationException rolls
	''' back and is shown; any other exception rolls back and propagates. The on-screen rows change
	''' only after the commit.
	''' </summary>
	Private Sub btnEstablecerFlota_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEstablecerFlota.Click
		'
		If gridCheckMarks Is Nothing OrElse gridCheckMarks.SelectedCount <= 0 Then
			'
			Toolbox.MessageBoxes.ShowBusinessException(New ApplicationException(My.Resources.resmantConductores.NoDriverSelectedMessage))
			Return
		End If
		'
		Using f As New mantConductoresSeleccionFlota
			f.ShowDialog()
			' No fleet chosen in the dialog means nothing is touched.
			If Not f.IdSelectedFlota.HasValue Then
				Return
			End If
			'
			Try
                App.GetInstance.User.WorksDB.TransBegin()
                ''
                For Each selectedItem As Object In gridCheckMarks.SelectedItems
                    Dim bufferXOF As visualXofer = CType(selectedItem, visualXofer)

                    Dim currentDades As DigitalData.Dictionary.DataXOF = DigitalData.Dictionary.DataXOF.Find(App.GetInstance.User, bufferXOF.Id)
                    currentDades.IdFlota = f.IdSelectedFlota.Value
                    ''
                    DigitalData.Dictionary.DataXOF.CheckDades(App.GetInstance.User, currentDades)
                    DigitalData.Dictionary.DataXOF.DoSave(App.GetInstance.User, currentDades, False)
                Next selectedItem
                '
                App.GetInstance.User.WorksDB.TransEnd(True)
			Catch ex As ApplicationException
                App.GetInstance.User.WorksDB.TransEnd(False)
				Toolbox.MessageBoxes.ShowBusinessException(ex)
				Return
			Catch ex As Exception
                App.GetInstance.User.WorksDB.TransEnd(False)
				Throw
			End Try
            ''
            For Each selectedItem As Object In gridCheckMarks.SelectedItems
                Dim bufferXOF As visualXofer = CType(selectedItem, visualXofer)

                bufferXOF.UpdateFlotaId(f.IdSelectedFlota.Value)

            Next selectedItem
			'
		End Using
		''
		gridView.RefreshData()
		grid.Select()
	End Sub

	Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Me.Close()
	End Sub

	''' <summary>
	''' A cancelled type dialog leaves CardType empty and nothing opens. Otherwise the create form
	''' for that card type is shown, and the grid is reloaded however it was closed.
	''' </summary>
	Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
		Using f As New mantConductoresSeleccionTipo
			f.ShowDialog()
			If Not f.CardType.HasValue Then
				Return
			End If
			'
			Dim fMant As mantConductoresDetalle = mantConductoresDetalle.GetFormToCreateDriver(f.CardType.Value)
			fMant.ShowDialog()
			'
			RefrescarDatos()
		End Using
	End Sub

	''' <summary>
	''' Styles the printable link inside a disposable styler, then builds the document and previews
	''' it through the local printing system.
	''' </summary>
	Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
		Using e1 As New EstilReportsGrid
			e1.EstandardFormat(My.Resources.resmantConductores.DriversWord, Me.printableComponentLink)
		End Using
		Me.printableComponentLink.CreateDocument()
        DigitalReports.Util.PreviewReport(Me.localPrintingSystem, True)
	End Sub

#End Region

#Region "DATA SHOW"

	Private Sub DefineScreen()
		Estil.Form(Me, Estil.eWindowState.FullScreen)
		Estil.Look(mDefaultLookAndFeel)
		Estil.Grid(Me.grid, True, True, True)
	End Sub

	''' <summary>
	''' Refills the fleet lookup, reads only active drivers across all fleets, and binds a new list
	''' of snapshots. On any failure the message is shown and the previous data source stays bound.
	''' </summary>
	Private Sub RefrescarDatos()
        Try
            UI.Flota.Fill(flotasRepositorio, False, True, True)
            Dim oCXofer As DigitalData.Reports.XoferCollection = DigitalData.Reports.XoferCollection.DoRead(App.GetInstance().User, eActualSituation.OnlyActives, DigitalData.Dominio.Flota.TODAS, False)

            Dim visibleList As New List(Of visualXofer)
            For idx As Integer = 0 To oCXofer.Count - 1
                Dim bufferDriver As DigitalData.Reports.Xofer = CType(oCXofer.Item(idx), DigitalData.Reports.Xofer)

                Dim bufferItem As New visualXofer(bufferDriver)
                visibleList.Add(bufferItem)
            Next
            grid.DataSource = visibleList

        Catch ex As Exception

            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
	End Sub

	''' <summary>
	''' Casts whatever the view holds for that handle; a handle with no data row gives Nothing.
	''' </summary>
	Private Function GetBufferByRowHandle(ByVal rowHandle As Integer) As visualXofer
		Dim Buffer As visualXofer = CType(gridView.GetRow(rowHandle), visualXofer)
		Return Buffer
	End Function

	Private Sub gridView_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles gridView.DoubleClick
		ViewDetail()
	End Sub

    Private Sub gridView_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles gridView.KeyPress

        ' Visible index 0 is the check-mark column, so a space there is left to that column's own
        ' toggling instead of flipping the row twice.
        Dim focusedColumn As Integer = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).FocusedColumn.VisibleIndex

        Select Case CStr(e.KeyChar)
            Case " "
                ''
                If focusedColumn = 0 Then
                    Return
                End If
                ''
                Try
                    Dim rowHandle As Integer = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).FocusedRowHandle
                    '
                    Dim bNewValue As Boolean = Not gridCheckMarks.IsRowSelected(rowHandle)
                    gridCheckMarks.SelectRow(rowHandle, bNewValue)
                Catch ex As Exception
                End Try
                '
            Case Else

        End Select

    End Sub

	''' <summary>
	''' Needs exactly two checked drivers and two confirmations. The kept (main) driver is chosen
	''' first: if exactly one of the pair was created by the company, the other one is main. For
	''' example, first True and second False makes the second main. When both or neither are, the
	''' first selected stays main.
	''' </summary>
	Private Sub btnUnify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnify.Click
		'
		If gridCheckMarks Is Nothing OrElse gridCheckMarks.SelectedCount <> 2 Then
			'
			MessageBox.Show(My.Resources.resmantConductores.WarningUnify, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			Return
		End If
		'
		If MessageBox.Show(My.Resources.resmantConductores.QuestionUnify, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
			Return
		End If
		''
		Dim Buffer1 As visualXofer = CType(gridCheckMarks.SelectedItems(0), visualXofer)
		Dim Buffer2 As visualXofer = CType(gridCheckMarks.SelectedItems(1), visualXofer)
        ''
        Dim conductor1 As DigitalData.Dictionary.DataXOF = DigitalData.Dictionary.DataXOF.Find(App.GetInstance().User, Buffer1.Id)
        Dim conductor2 As DigitalData.Dictionary.DataXOF = DigitalData.Dictionary.DataXOF.Find(App.GetInstance().User, Buffer2.Id)
        ''
		Dim mainBuffer As visualXofer = Buffer1
        Dim secondBufer As visualXofer = Buffer2
        ''
        If conductor1.CreateByCompany Xor conductor2.CreateByCompany Then
            If conductor1.CreateByCompany Then
                mainBuffer = Buffer2
                secondBufer = Buffer1
            End If
        End If
        ''
        If MessageBox.Show(String.Format(My.Resources.resmantConductores.ConfirmationUnify, mainBuffer.CardNumber14, mainBuffer.Surname, mainBuffer.FirstNames, mainBuffer.ExpireDate.Date, secondBufer.CardNumber14, secondBufer.Surname, secondBufer.FirstNames, secondBufer.ExpireDate.Date), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
            Return
        End If
        ''
        Dim idMain As Integer = mainBuffer.Id
        Dim idSecond As Integer = secondBufer.Id
        ''
		App.GetInstance.User.WorksDB.TransBegin()
		' Starts False, so an exception thrown by Unify ends the transaction as rolled back in
		' Finally and then propagates.
		Dim fResultTransaction As Boolean = False
		Try
			' Commits only when Unify itself reports success.
			fResultTransaction = DigitalData.Dictionary.DataXOF.Unify(My.Settings.path_XOF, App.GetInstance().User, idMain, idSecond)
		Finally
			App.GetInstance.User.WorksDB.TransEnd(fResultTransaction)
		End Try
		If fResultTransaction Then
			MessageBox.Show(My.Resources.resmantConductores.InfoUnify, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
			RefrescarDatos()
		Else
			MessageBox.Show(My.Resources.resmantConductores.ErrorUnify, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		End If
	End Sub

#End Region

#Region "VIEW DETAIL"

    Private Sub gridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridView.KeyDown
        If e.KeyCode = Keys.Enter Then
            '
            ViewDetail()
        End If
    End Sub

	''' <summary>
	''' Remembers the focused row handle because editing reloads and rebinds the grid. Focus is
	''' restored by position, so if the reload changed the list the same handle may point at another
	''' driver.
	''' </summary>
	Private Sub ViewDetail()
		Dim nLastFocusedRow As Integer = gridView.FocusedRowHandle
		Try
			' With no data row focused there is no driver, and no editor opens.
			Dim focusedDriver As visualXofer = CType(gridView.GetFocusedRow(), visualXofer)
			' A focused non-data row casts to Nothing and opens no editor.
			If focusedDriver Is Nothing Then
				Return
			End If
			EditConductor(focusedDriver.Id)

			gridView.FocusedRowHandle = nLastFocusedRow
		Catch ex As Exception
			MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		End Try
	End Sub

	''' <summary>
	''' Modal editor; the grid is reloaded afterwards whether or not anything was saved.
	''' </summary>
	Private Sub EditConductor(ByVal idConductor As Integer)
		Dim fMant As mantConductoresDetalle = mantConductoresDetalle.GetFormToEditDriver(idConductor)
		fMant.ShowDialog()
		RefrescarDatos()
	End Sub

	Private Sub RepositoryItemButtonEdit1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepositoryItemButtonEdit1.Click
		ViewDetail()
	End Sub

#End Region

#Region "SHOW PENDIENT ENVIOS"

	''' <summary>
	''' Only the check-mark cell is tinted, and only when some pending notice's details belong to
	''' this row's source driver. The scan does not stop at the first match, so it visits every
	''' notice for each drawn cell.
	''' </summary>
	Private Sub gridView_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gridView.CustomDrawCell
		If e.Column.FieldName.ToLower = "checkmarkselection" Then
			Dim currentDriver As visualXofer = CType(gridView.GetRow(e.RowHandle), visualXofer)

			For Each oAviso As DigitalData.Dominio.Aviso In m_enviosPendientes.Items
				If oAviso.Motivo.Details.IsFromThis(currentDriver.OriginalXofer) Then
					e.Appearance.BackColor = Color.LavenderBlush
				End If
			Next
		End If
	End Sub

	''' <summary>
	''' A check change in the selection column re-evaluates the fleet-button lock.
	''' </summary>
	Private Sub gridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gridView.CellValueChanged
		If e.Column.FieldName.ToLower = "checkmarkselection" Then
			pControlConductores()
		End If
	End Sub

	''' <summary>
	''' Resets the button and status first, then scans every checked driver against every pending
	''' notice. One match among the checked drivers disables fleet assignment for the whole
	''' selection. Unchecking that driver re-enables it on the next change.
	''' </summary>
	Private Sub pControlConductores()
		'
		btnEstablecerFlota.Enabled = True
		iStatus.Text = String.Empty
		For Each selectedItem As Object In gridCheckMarks.SelectedItems
			Dim pendientConductor As visualXofer = CType(selectedItem, visualXofer)
			Dim originalXofer As DigitalData.Reports.Xofer = pendientConductor.OriginalXofer
			'
			For Each oAviso As DigitalData.Dominio.Aviso In m_enviosPendientes.Items
				If oAviso.Motivo.Details.IsFromThis(originalXofer) Then
					iStatus.Text = My.Resources.resMantenimientos.AvisosPendientesEnvioSinCiertasNotificaciones
					iStatus.ForeColor = Color.Firebrick
					'
					btnEstablecerFlota.Enabled = False
				End If
			Next
		Next
	End Sub

#End Region

End Class
