' Loads DevExpress editors (a lookup repository item, image combo boxes and a list box) with
' domain items, and converts between an editor's selection and domain objects. The Fill and
' FillCombo methods read each type's Cache.All collection or a set of resource texts. They add an
' optional "all" or "none" entry first and wrap the additions in BeginUpdate/EndUpdate. Most of
' the combo fills then select the first entry. Combo items store the item's Id as their value, so
' SelectItem finds the entry whose value equals an object's Id, and SelectedItem turns the chosen
' value back into an object through Cache.All.FindById. The Tip* classes pair a numeric code with
' a display text so those texts can be sorted or listed.
Option Compare Text

Imports DigitalData.Dominio
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DigitalData.DataBase


Namespace UI
''' <summary>
''' Fills editors with fleets and converts editor selections to and from fleet objects.
''' </summary>
Public Class Flota
    ''' <summary>
    ''' Binds a new list to the repository item: NINGUNA first when requested, then every cached
    ''' fleet in cache order. The list shows Name and stores Id.
    ''' </summary>
    Public Overloads Shared Sub Fill(ByVal _control As RepositoryItemLookUpEdit, _
                                     ByVal _displayNinguna As Boolean, _
                                     ByVal _displayTodas As Boolean, _
                                     ByVal _onlyEnable As Boolean)

        Dim vLista As New List(Of DigitalData.Dominio.Flota)

        If _displayNinguna Then vLista.Add(DigitalData.Dominio.Flota.NINGUNA)
        vLista.AddRange(DigitalData.Dominio.Flota.Cache.All.Items)

        _control.DataSource = vLista
        ' DisplayMember and ValueMember are property names that the editor resolves at run time,
        ' so they must match Flota's Name and Id properties exactly.
        _control.DisplayMember = "Name"
        _control.ValueMember = "Id"

    End Sub

    Public Overloads Shared Sub Fill(ByVal _ctl As DevExpress.XtraEditors.ImageComboBoxEdit, _
                                          ByVal _displayNinguna As Boolean, _
                                          ByVal _displayTodas As Boolean, _
                                          ByVal _onlyEnable As Boolean)
        Fill(_ctl, _displayNinguna, _displayTodas, DigitalData.Dominio.Contacto.TODOS, _onlyEnable)
    End Sub
    ''' <summary>
    ''' Resulting order: TODAS (if shown), NINGUNA (if shown), then the cached fleets with a
    ''' positive Id that pass the enable and contact filters.
    ''' </summary>
    Public Overloads Shared Sub Fill(ByVal _ctl As DevExpress.XtraEditors.ImageComboBoxEdit, _
                                           ByVal _displayNinguna As Boolean, _
                                           Optional ByVal _displayTodas As Boolean = True, _
                                           Optional ByVal _responsable As DigitalData.Dominio.Contacto = Nothing, _
                                           Optional ByVal _onlyEnable As Boolean = True)
        '
        Dim vLista As DigitalData.Dominio.Flota.Collection = Nothing
        Dim vItems As DevExpress.XtraEditors.Controls.ImageComboBoxItemCollection = _ctl.Properties.Items
        '
        Try
            ' The Finally block makes sure EndUpdate runs even when loading throws, so the item
            ' collection is never left locked in update mode.
            vItems.BeginUpdate()
            vItems.Clear()
            '
            If _displayTodas Then _
                vItems.Add(New Controls.ImageComboBoxItem( _
                    DigitalData.Dominio.Flota.TODAS.Name, _
                    DigitalData.Dominio.Flota.TODAS.Id, _
                    0 _
                ))
            If _displayNinguna Then _
                 vItems.Add(New Controls.ImageComboBoxItem( _
                  DigitalData.Dominio.Flota.NINGUNA.Name, _
                  DigitalData.Dominio.Flota.NINGUNA.Id, _
                  0 _
                  ))
            '
            vLista = DigitalData.Dominio.Flota.Cache.All
            vLista.SortByName()
            '
            Dim vItem As DigitalData.Dominio.Flota
            For Each vItem In DigitalData.Dominio.Flota.Cache.All.Items
                ' Only fleets with a positive Id are listed; the TODAS and NINGUNA entries are
                ' added separately above.
                If vItem.Id > 0 Then
                    If _onlyEnable AndAlso Not vItem.Enable Then Continue For
                    ' When the responsible contact is "none", fleets that have a contact are
                    ' dropped here. The remaining fleets still have to pass the Id test below.
                    If _responsable.IsNinguno AndAlso Not vItem.Contact.IsNinguno Then Continue For

                    If _responsable.IsTodos OrElse vItem.Contact.Id = _responsable.Id Then
                        vItems.Add(New Controls.ImageComboBoxItem( _
                         vItem.Name, _
                         vItem.Id, _
                         0 _
                        ))
                    End If
                    '

                End If
            Next
            '
        Finally
            vItems.EndUpdate()
        End Try
        '
        If vItems Is Nothing Then Return
        ' With no items the selection is left alone; otherwise the first entry is selected, which
        ' is TODAS when it is shown.
        If vItems.Count = 0 Then Return
        '
        _ctl.SelectedIndex = 0
        '
    End Sub

    ''' <summary>
    ''' Does nothing when _item is Nothing. Otherwise it selects the first entry whose stored Id
    ''' equals _item.Id; when no entry matches, the current selection stays.
    ''' </summary>
    Public Overloads Shared Sub SelectItem(ByVal _control As DevExpress.XtraEditors.ImageComboBoxEdit, _
                                                 ByVal _item As DigitalData.Dominio.Flota)
        If Not _control.Properties.Items Is Nothing Then
            If _item Is Nothing Then Exit Sub
            For i As Integer = 0 To _control.Properties.Items.Count - 1
                If CInt(_control.Properties.Items.Item(i).Value) = _item.Id Then
                    _control.SelectedIndex = i
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Returns NINGUNA when nothing is selected. Otherwise it looks the stored Id up in the fleet
    ''' cache, so what comes back for the TODAS or NINGUNA entries depends on FindById.
    ''' </summary>
    Public Overloads Shared Function SelectedItem(ByVal _control As DevExpress.XtraEditors.ImageComboBoxEdit) As DigitalData.Dominio.Flota

        Dim vItem As DevExpress.XtraEditors.Controls.ImageComboBoxItem
        vItem = _control.SelectedItem
        If vItem Is Nothing Then Return DigitalData.Dominio.Flota.NINGUNA
        '
        Dim vId As Integer = CInt(vItem.Value)
        Return DigitalData.Dominio.Flota.Cache.All.FindById(CInt(vItem.Value))
    End Function

    ''' <summary>
    ''' The grid's DataSource must be a Flota array. The row handle is set to the array index of the
    ''' first fleet with a matching Id, which treats row handle i as array element i.
    ''' </summary>
    Public Overloads Shared Sub SelectItem(ByVal _control As GridView, ByVal _item As DigitalData.Dominio.Flota)
        Dim vItems() As DigitalData.Dominio.Flota = _control.DataSource
        '
        If vItems Is Nothing Then Exit Sub
        For i As Integer = 0 To vItems.Length - 1
            If vItems(i).Id = _item.Id Then
                _control.FocusedRowHandle = i
                Exit For
            End If
        Next
    End Sub

End Class

Public Class ModeloRefrijeracion
    Private Const ONLY_ENABLE As Boolean = True
    ''' <summary>
    ''' Clears the combo, adds Ninguno when asked, then adds every cached model with a positive Id
    ''' in cache order, and selects the first entry if there is one.
    ''' </summary>
    Public Shared Sub FillCombo(ByVal _combo As DevExpress.XtraEditors.ImageComboBoxEdit, ByVal _addNinguno As Boolean)
        _combo.Properties.Items.Clear()
        '
        Dim vModeloRefrijeracion As DigitalData.Dominio.ModeloRefrijeracion

        With _combo.Properties.Items
            .BeginUpdate()
            Try
                'SI SE HA ESPECIFICADO QUE SE AÑADA LA OPCION DE "NINGUNO"
                If _addNinguno Then .Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(DigitalData.Dominio.ModeloRefrijeracion.Ninguno.Name, DigitalData.Dominio.ModeloRefrijeracion.Ninguno.Id, 0))

                For Each vModeloRefrijeracion In DigitalData.Dominio.ModeloRefrijeracion.Cache.All.Items
                    If vModeloRefrijeracion.Id > 0 Then
                        .Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(vModeloRefrijeracion.Name, vModeloRefrijeracion.Id, 0))
                    End If
                Next
            Finally
                .EndUpdate()
            End Try
        End With
        '
        If Not _combo.Properties.Items Is Nothing AndAlso _combo.Properties.Items.Count > 0 Then
            _combo.SelectedIndex = 0
        End If
        '
    End Sub

    ''' <summary>
    ''' The scan does not stop at the first match, so if two entries share an Id, the last one ends
    ''' up selected.
    ''' </summary>
    Public Overloads Shared Sub SelectItem(ByVal _combo As DevExpress.XtraEditors.ImageComboBoxEdit, ByVal _item As DigitalData.Dominio.ModeloRefrijeracion)
        If Not _combo.Properties.Items Is Nothing Then
            If _item Is Nothing Then Exit Sub
            For i As Integer = 0 To _combo.Properties.Items.Count - 1
                If CInt(_combo.Properties.Items.Item(i).Value) = _item.Id Then
                    _combo.SelectedIndex = i
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' With no selection this returns Ninguno; otherwise it returns the cached model found by the
    ''' stored Id.
    ''' </summary>
    Public Overloads Shared Function SelectedItem(ByVal _combo As DevExpress.XtraEditors.ImageComboBoxEdit) As DigitalData.Dominio.ModeloRefrijeracion
        Dim vItem As DevExpress.XtraEditors.Controls.ImageComboBoxItem
        vItem = _combo.SelectedItem
        '
        If vItem Is Nothing Then Return DigitalData.Dominio.ModeloRefrijeracion.Ninguno
        Dim vId As Integer = CInt(vItem.Value)
        '
        Return DigitalData.Dominio.ModeloRefrijeracion.Cache.All.FindById(CInt(vItem.Value))
        '
    End Function

    ''' <summary>
    ''' The grid's DataSource must be a List(Of ModeloRefrijeracion); the focused row is set to the
    ''' list index of the first model whose Id matches.
    ''' </summary>
    Public Overloads Shared Sub SelectItem(ByVal _grid As DevExpress.XtraGrid.Views.Grid.GridView, ByVal _item As DigitalData.Dominio.ModeloRefrijeracion)
        Dim vItems As List(Of DigitalData.Dominio.ModeloRefrijeracion) = _grid.DataSource
        If vItems Is Nothing Then Exit Sub

        For i As Integer = 0 To vItems.Count - 1
            If vItems.Item(i).Id = _item.Id Then
                _grid.FocusedRowHandle = i
                Exit For
            End If
        Next
    End Sub

End Class

Public Class ModeloVehiculo
    ''' <summary>
    ''' Like the refrigeration version: a Nothing item does nothing, and with duplicate Ids the last
    ''' matching entry is selected.
    ''' </summary>
    Public Overloads Shared Sub SelectItem(ByVal _combo As DevExpress.XtraEditors.ImageComboBoxEdit, ByVal _item As DigitalData.Dominio.ModeloVehiculo)
        If Not _combo.Properties.Items Is Nothing Then
            If _item Is Nothing Then Exit Sub
            For i As Integer = 0 To _combo.Properties.Items.Count - 1
                If CInt(_combo.Properties.Items.Item(i).Value) = _item.Id Then
                    _combo.SelectedIndex = i
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' With no selection this returns ModeloVehiculo.Ninguno; otherwise it returns the cached model
    ''' found by the stored Id.
    ''' </summary>
    Public Overloads Shared Function SelectedItem(ByVal _combo As DevExpress.XtraEditors.ImageComboBoxEdit) As DigitalData.Dominio.ModeloVehiculo
        Dim vItem As DevExpress.XtraEditors.Controls.ImageComboBoxItem
        vItem = _combo.SelectedItem
        '
        If vItem Is Nothing Then Return DigitalData.Dominio.ModeloVehiculo.Ninguno
        Dim vId As Integer = CInt(vItem.Value)
        '
        Return DigitalData.Dominio.ModeloVehiculo.Cache.All.FindById(CInt(vItem.Value))
        '
    End Function

#Region " ComboBoxEdit "
    Public Shared Sub FillCombo(ByVal _combo As ImageComboBoxEdit, ByVal _verNinguno As Boolean)
        Dim vModeloVehiculo As DigitalData.Dominio.ModeloVehiculo
        _combo.Properties.Items.Clear()
        With _combo.Properties.Items
            .BeginUpdate()
            Try
                ' The Ninguno entry shows its Modelo text, while cached models show their ToString
                ' text.
                If _verNinguno Then .Add(New Controls.ImageComboBoxItem(DigitalData.Dominio.ModeloVehiculo.Ninguno.Modelo, DigitalData.Dominio.ModeloVehiculo.Ninguno.Id, 0))
                ' Unlike the refrigeration fill, there is no positive-Id filter, so every cached
                ' model is added.
                For Each vModeloVehiculo In DigitalData.Dominio.ModeloVehiculo.Cache.All.Items
                    .Add(New Controls.ImageComboBoxItem(vModeloVehiculo.ToString, vModeloVehiculo.Id, 0))
                Next
            Finally
                .EndUpdate()
            End Try
        End With

        If Not _combo.Properties.Items Is Nothing AndAlso _combo.Properties.Items.Count > 0 Then
            _combo.SelectedIndex = 0
        Else
            ' An empty combo gets SelectedIndex -1, which clears any earlier selection.
            _combo.SelectedIndex = -1
        End If
    End Sub
#End Region


End Class

Public Class SMS

End Class

''' <summary>
''' An incident code with its display text, kept together so the texts can be sorted without losing
''' their codes.
''' </summary>
Public Class TipIncidencia
    Public Sub New(ByVal _Index As Integer, ByVal _Text As String)
        m_Index = _Index
        m_Text = _Text
    End Sub
    Private m_Index As Int32
    Private m_Text As String
    Public ReadOnly Property Index() As Int32
        Get
            Return m_Index
        End Get
    End Property
    Public ReadOnly Property Text() As String
        Get
            Return m_Text
        End Get
    End Property
End Class

Public Class TipoIncidencia
#Region "Incidencia"
    ''' <summary>
    ''' Fills the combo with an "all" entry valued -1, followed by the incident texts sorted
    ''' alphabetically, each valued with its code, and then selects the first entry.
    ''' </summary>
    Public Shared Sub Fill(ByVal _control As DevExpress.XtraEditors.ImageComboBoxEdit)

        _control.Properties.Items.Clear()
        With _control.Properties.Items
            .BeginUpdate()
            Try
                .Add(New Controls.ImageComboBoxItem(DigitalData.Engine.Current.TodasText, -1, 0))
                '
                Dim _Items As Dictionary(Of Int32, String) = DigitalData.Reports.Incidencia.GetTextosIncidencia()
                '
                Dim vListaItems As List(Of TipIncidencia)
                vListaItems = New List(Of TipIncidencia)
                ' The dictionary is copied into a list so its entries can be reordered by text.
                For Each vKey As Int32 In _Items.Keys
                    vListaItems.Add(New TipIncidencia(vKey, _Items.Item(vKey)))
                Next
                '
                For i As Int32 = 0 To vListaItems.Count - 1
                    For i2 As Int32 = 0 To vListaItems.Count - 1
                        ' This guard keeps i2+1 inside the list, so the last inner step compares
                        ' nothing.
                        If i2 + 1 < vListaItems.Count Then
                            If vListaItems.Item(i2).Text > vListaItems.Item(i2 + 1).Text Then
                                Dim _t As TipIncidencia = vListaItems.Item(i2 + 1)
                                vListaItems.Item(i2 + 1) = vListaItems.Item(i2)
                                vListaItems.Item(i2) = _t
                            End If
                        End If
                    Next
                Next
                '
                For Each _i As TipIncidencia In vListaItems
                    .Add(New Controls.ImageComboBoxItem(_i.Text, _i.Index, 0))
                Next
            Finally
                .EndUpdate()
            End Try
        End With

        If Not _control.Properties.Items Is Nothing AndAlso _control.Properties.Items.Count > 0 Then
            ' Any exception raised while selecting the first entry is ignored, so the fill itself
            ' does not fail because of it.
            Try
                _control.SelectedIndex = 0
            Catch ex As Exception
            End Try
        End If
    End Sub
#End Region
End Class

''' <summary>
''' An infraction code, held as a Byte, with its display text; these are the objects placed into
''' list boxes.
''' </summary>
Public Class TipInfraccion
    Public Sub New(ByVal _Index As Byte, ByVal _Text As String)
        m_Index = _Index
        m_Text = _Text
    End Sub
    Private m_Index As Byte
    Private m_Text As String
    Public ReadOnly Property Index() As Byte
        Get
            Return m_Index
        End Get
    End Property
    Public ReadOnly Property Text() As String
        Get
            Return m_Text
        End Get
    End Property
End Class

Public Class TipoCategoriaInfraccion
    ''' <summary>
    ''' Maps two fixed keys to resource texts: 2 to Actividad_Conduccion and 1 to Actividad_Pausa.
    ''' </summary>
    Private Shared Function pGetTextosCategoriaInfracciones() As Dictionary(Of Byte, String)
        Dim mRet As New Dictionary(Of Byte, String)
        mRet.Add(2, My.Resources.DigitalReports.Actividad_Conduccion)
        mRet.Add(1, My.Resources.DigitalReports.Actividad_Pausa)
        Return mRet
    End Function
    ''' <summary>
    ''' Adds an "all" entry valued -1, then the category texts in the order the dictionary
    ''' enumerates them, unsorted, and selects the first entry.
    ''' </summary>
    Public Shared Sub Fill(ByVal _control As DevExpress.XtraEditors.ImageComboBoxEdit)

        _control.Properties.Items.Clear()
        With _control.Properties.Items
            .BeginUpdate()
            Try
                .Add(New Controls.ImageComboBoxItem(DigitalData.Engine.Current.TodasText, -1, 0))
                '
                Dim _Items As Dictionary(Of Byte, String) = pGetTextosCategoriaInfracciones()
                '
                Dim vListaItems As List(Of TipInfraccion)
                vListaItems = New List(Of TipInfraccion)
                For Each vKey As Byte In _Items.Keys
                    vListaItems.Add(New TipInfraccion(vKey, _Items.Item(vKey)))
                Next
                '
                For Each _i As TipInfraccion In vListaItems
                    .Add(New Controls.ImageComboBoxItem(_i.Text, _i.Index, 0))
                Next
            Finally
                .EndUpdate()
            End Try
        End With
        If Not _control.Properties.Items Is Nothing AndAlso _control.Properties.Items.Count > 0 Then
            Try
                _control.SelectedIndex = 0
            Catch ex As Exception
            End Try
        End If

    End Sub
End Class

Public Class TipoInfraccion
    ''' <summary>
    ''' Returns the infraction types and resource texts for one category. Each enum value is
    ''' converted to Byte, so it must be between 0 and 255 or the conversion throws. Any category
    ''' not handled here gives an empty list.
    ''' </summary>
    Private Shared Function pGetTextosByCategoria(ByVal _Categoria As DigitalRules.Infraccion.CategoriaInfraccion) As List(Of TipInfraccion)
        Dim mRet As New List(Of TipInfraccion)
        Select Case _Categoria
            Case DigitalRules.Infraccion.CategoriaInfraccion.Conduccion
                mRet.Add(New TipInfraccion(DigitalRules.Infraccion.TipoInfraccion.ExcesoConduccionEnUnPeriodo, Global.DigitalRules.My.Resources.DigitalRules.ExcesoDeConduccionEnUnPeriodo))
                mRet.Add(New TipInfraccion(DigitalRules.Infraccion.TipoInfraccion.ExcesoConduccionDiaria, Global.DigitalRules.My.Resources.DigitalRules.ExcesoDeConduccionDiaria))
                mRet.Add(New TipInfraccion(DigitalRules.Infraccion.TipoInfraccion.ExcesoConduccionSemanal, Global.DigitalRules.My.Resources.DigitalRules.ExcesoDeConduccionSemanal))
                mRet.Add(New TipInfraccion(DigitalRules.Infraccion.TipoInfraccion.ExcesoConduccionBisemanal, Global.DigitalRules.My.Resources.DigitalRules.ExcesoDeConduccionBisemanal))
            Case DigitalRules.Infraccion.CategoriaInfraccion.Descanso
                mRet.Add(New TipInfraccion(DigitalRules.Infraccion.TipoInfraccion.DescansoDiarioInsuficiente, Global.DigitalRules.My.Resources.DigitalRules.DescansoDiarioInsuficiente))
                mRet.Add(New TipInfraccion(DigitalRules.Infraccion.TipoInfraccion.DescansoSemanalInsuficiente, Global.DigitalRules.My.Resources.DigitalRules.DescansoSemanalInsuficiente))
            Case DigitalRules.Infraccion.CategoriaInfraccion.Anotacion
                mRet.Add(New TipInfraccion(DigitalRules.Infraccion.TipoInfraccion.ActividadDesconocida, Global.DigitalRules.My.Resources.DigitalRules.ActividadDesconocida))
                mRet.Add(New TipInfraccion(DigitalRules.Infraccion.TipoInfraccion.FaltaAnotacionInicioJornada, Global.DigitalRules.My.Resources.DigitalRules.FaltaAnotacionInicioJornada))
                mRet.Add(New TipInfraccion(DigitalRules.Infraccion.TipoInfraccion.FaltaAnotacionFinalJornada, Global.DigitalRules.My.Resources.DigitalRules.FaltaAnotacionFinalJornada))
        End Select
        Return mRet
    End Function
    ''' <summary>
    ''' Conduccion and Descanso return only their own types. Any other value, Anotacion included,
    ''' returns all three groups in the order driving, rest, annotation, which is 4 + 2 + 3 = 9
    ''' entries.
    ''' </summary>
    Public Shared Function GetTextosInfracciones(ByVal _CategoriaInfraccion As DigitalRules.Infraccion.CategoriaInfraccion) As List(Of TipInfraccion)
        Dim mRet As New List(Of TipInfraccion)
        Select Case _CategoriaInfraccion
            Case DigitalRules.Infraccion.CategoriaInfraccion.Conduccion
                mRet.AddRange(pGetTextosByCategoria(DigitalRules.Infraccion.CategoriaInfraccion.Conduccion))
            Case DigitalRules.Infraccion.CategoriaInfraccion.Descanso
                mRet.AddRange(pGetTextosByCategoria(DigitalRules.Infraccion.CategoriaInfraccion.Descanso))
            Case Else
                mRet.AddRange(pGetTextosByCategoria(DigitalRules.Infraccion.CategoriaInfraccion.Conduccion))
                mRet.AddRange(pGetTextosByCategoria(DigitalRules.Infraccion.CategoriaInfraccion.Descanso))
                mRet.AddRange(pGetTextosByCategoria(DigitalRules.Infraccion.CategoriaInfraccion.Anotacion))
        End Select
        Return mRet
    End Function
    ''' <summary>
    ''' The list box holds the TipInfraccion objects themselves, so code reading the selection gets
    ''' Index and Text back directly.
    ''' </summary>
    Public Shared Sub Fill(ByVal _control As DevExpress.XtraEditors.ListBoxControl, ByVal _CategoriaInfraccion As DigitalRules.Infraccion.CategoriaInfraccion)
        _control.Items.Clear()
        With _control.Items
            .BeginUpdate()
            Try
                Dim mListaTexto As List(Of TipInfraccion) = GetTextosInfracciones(_CategoriaInfraccion)
                For Each _i As TipInfraccion In mListaTexto
                    .Add(_i)
                Next
            Finally
                .EndUpdate()
            End Try
        End With
    End Sub
End Class

End Namespace
