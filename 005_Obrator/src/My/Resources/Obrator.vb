' Wraps the embedded string tables of the Obrator assembly and fills DevExpress image combo boxes
' and a grid view with contacts and countries taken from the DigitalData domain. Each resource
' class keeps its own lazily created ResourceManager and an optional culture in shared fields, and
' every string property looks up one fixed key through them. The UI helpers store each contact's
' Id or country's Code as the combo item value, select an item by scanning for a matching value,
' and map a selection back to the domain object by looking that value up again. The combo
' SelectItem and SelectedItem helpers therefore only find entries that Fill or FillCombo added.
' Option Compare Text makes plain string comparisons in this file case-insensitive, but resource
' key lookups go through ResourceManager and stay exact.
Option Compare Text

#Region " Imports "

Imports System.ComponentModel
Imports System.Resources
Imports System.Globalization
Imports System.Reflection

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base

Imports DigitalData
Imports DigitalData.Dominio

#End Region

Namespace My.Resources

    ''' <summary>
    ''' Exposes the strings of the embedded table "Obrator.resRemotas" as shared read-only
    ''' properties; no member needs an instance, and the class is Friend, so only this assembly can
    ''' read it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0")> _
    Friend Class resRemotas

        ''' <summary>
        ''' Cached manager shared by every property of this class; it stays Nothing until the
        ''' ResourceManager property is first read, and each resource class below keeps its own
        ''' separate cache.
        ''' </summary>
        Private Shared resourceMan As Global.System.Resources.ResourceManager

        ''' <summary>
        ''' Culture passed to every lookup. While it is Nothing, GetString falls back to the calling
        ''' thread's CurrentUICulture, so the text follows whatever UI culture that thread has at
        ''' the moment of each read.
        ''' </summary>
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        ''' <summary>
        ''' All members are shared, so an instance adds nothing; the Friend constructor limits
        ''' construction to this assembly.
        ''' </summary>
        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Devuelve el caché de ResourceManager utilizado por esta clase.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' Lazy creation: the manager is built on the first read and reused afterwards. The
                ' check and the assignment are not locked, so two threads reading it for the first
                ' time together may each build one, and the later assignment is the one kept.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' The base name must equal the namespace-qualified name of the embedded
                    ' .resources file. A mismatch raises no error here; instead the first
                    ' GetString call throws MissingManifestResourceException. Renaming the class
                    ' or its resource file means updating this string, and every resource class
                    ' below follows the same rule.
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.resRemotas", GetType(resRemotas).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Invalida la propiedad CurrentUICulture del subproceso actual para todas las
        '''  búsquedas de recursos mediante esta clase de recursos fuertemente tipados.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                ' A culture set here changes only this class's lookups, because each class has its
                ' own culture field; setting it back to Nothing restores the thread-culture
                ' fallback.
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property Desconocido() As String
            Get
                ' The key is resolved on every read, not cached. A key missing from the chosen
                ' culture falls back through the parent cultures to the neutral resources, and if
                ' no table holds it the property returns Nothing rather than throwing.
                Return ResourceManager.GetString("Desconocido", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EnvioFicherosServidorRemotoFTPEnFuncionamiento() As String
            Get
                ' ResourceManager matches keys exactly and case-sensitively, whatever Option
                ' Compare Text says; this key and the next differ only in their last word, so each
                ' must exist as its own entry.
                Return ResourceManager.GetString("EnvioFicherosServidorRemotoFTPEnFuncionamiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EnvioFicherosServidorRemotoFTPEnProceso() As String
            Get
                Return ResourceManager.GetString("EnvioFicherosServidorRemotoFTPEnProceso", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ErrorDescargaFichero() As String
            Get
                ' Every property in this class returns plain text: none formats arguments, so any
                ' placeholders in the stored text reach the caller unfilled.
                Return ResourceManager.GetString("ErrorDescargaFichero", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ErrorEliminacionFicheroServidorFTPTrasDescarga() As String
            Get
                Return ResourceManager.GetString("ErrorEliminacionFicheroServidorFTPTrasDescarga", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FicheroDescargadoOK() As String
            Get
                Return ResourceManager.GetString("FicheroDescargadoOK", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FicheroNoEncontradoDestinoDescargasRemotas() As String
            Get
                Return ResourceManager.GetString("FicheroNoEncontradoDestinoDescargasRemotas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FicheroNoEncontradoServidorFTP() As String
            Get
                Return ResourceManager.GetString("FicheroNoEncontradoServidorFTP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Local() As String
            Get
                Return ResourceManager.GetString("Local", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ServidorFTP() As String
            Get
                Return ResourceManager.GetString("ServidorFTP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SinCarpetaDestino() As String
            Get
                Return ResourceManager.GetString("SinCarpetaDestino", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SinFicherosPendientesEnvioFTPRemoto() As String
            Get
                Return ResourceManager.GetString("SinFicherosPendientesEnvioFTPRemoto", resourceCulture)
            End Get
        End Property
    End Class

End Namespace

Namespace UI

    ''' <summary>
    ''' Shared helpers that load contacts from Contacto.Cache.All into an ImageComboBoxEdit, map
    ''' between a selected item and its contact, and focus a contact's row in a GridView bound to a
    ''' Contacto array. Inside this class a bare Contacto would mean the class itself, so the domain
    ''' type is always written fully qualified.
    ''' </summary>
    Public Class Contacto

        Private Const ONLY_ENABLE As Boolean = True

        Public Shared Sub Fill(ByRef _ctl As ImageComboBoxEdit, _
                               ByVal _displayNinguno As Boolean, _
                               ByVal _displayTodos As Boolean)
            With _ctl.Properties.Items
                ' BeginUpdate defers the collection's updates while the list is rebuilt; the
                ' Finally below makes sure the matching EndUpdate runs even if reading the cache
                ' throws.
                .BeginUpdate()

                ' Clearing first makes repeated calls replace the list rather than append to it.
                .Clear()

                Try
                    If _displayTodos Then
                        .Add(New ImageComboBoxItem(DigitalData.Dominio.Contacto.TODOS.Name, DigitalData.Dominio.Contacto.TODOS.Id, 0))
                    End If
                    If _displayNinguno Then
                        .Add(New ImageComboBoxItem(DigitalData.Dominio.Contacto.NINGUNO.Name, DigitalData.Dominio.Contacto.NINGUNO.Id, 0))
                    End If

                    Dim _cont As DigitalData.Dominio.Contacto

                    ' The cache is read once per call; contacts added to it later appear in the
                    ' combo only after Fill runs again.
                    For Each _cont In DigitalData.Dominio.Contacto.Cache.All.Items
                        ' Contacts with an Id of zero or below are left out; the two fixed entries
                        ' above enter the list only through their flags.
                        If _cont.Id > 0 Then
                            .Add(New ImageComboBoxItem(_cont.Name, _cont.Id, 0))
                        End If
                    Next

                Finally
                    .EndUpdate()
                End Try
            End With

            ' With both flags False and no positive-Id contact the list is empty, and the method
            ' returns before setting SelectedIndex.
            If _ctl.Properties.Items.Count = 0 Then Exit Sub

            _ctl.SelectedIndex = 0
        End Sub

        ''' <summary>
        ''' Selects the combo item whose value equals the contact's Id. Nothing changes when the
        ''' item list or the contact is Nothing, or when no item matches. The loop does not stop at
        ''' a match, so if two items share a value the last one wins. Every item value must convert
        ''' with CInt, which holds for lists built by Fill.
        ''' </summary>
        Public Shared Sub SelectItem(ByVal _combo As ImageComboBoxEdit, _
                                     ByVal _item As DigitalData.Dominio.Contacto)
            If _combo.Properties.Items Is Nothing Then Exit Sub
            If _item Is Nothing Then Exit Sub

            Dim _idx As Integer

            For _idx = 0 To _combo.Properties.Items.Count - 1
                If ((CInt(CType(_combo.Properties.Items(_idx), ImageComboBoxItem).Value) = _item.Id)) Then
                    _combo.SelectedIndex = _idx
                End If
            Next
        End Sub
        ''' <summary>
        ''' Maps the current selection back to a domain contact by looking its stored Id up in
        ''' Cache.All. A selection is required: with none, the cast yields Nothing and reading its
        ''' Value throws NullReferenceException.
        ''' </summary>
        Public Shared Function SelectedItem(ByVal _combo As ImageComboBoxEdit) As DigitalData.Dominio.Contacto
            Dim _item As ImageComboBoxItem = CType(_combo.SelectedItem, ImageComboBoxItem)
            Dim _idx As Integer = CType(_item.Value, Integer)

            Return DigitalData.Dominio.Contacto.Cache.All.FindById(_item.Value)
        End Function
        ''' <summary>
        ''' Focuses the grid row of the contact whose Id matches _item. The DataSource must be a
        ''' Contacto array: Nothing makes the method return silently, while any other type makes the
        ''' CType throw InvalidCastException. _item must not be Nothing once the array has elements,
        ''' because its Id is read on every pass.
        ''' </summary>
        Public Shared Sub SelectItem(ByVal _grid As GridView, _
                                     ByVal _item As DigitalData.Dominio.Contacto)
            Dim _lst As DigitalData.Dominio.Contacto() = CType(_grid.DataSource, DigitalData.Dominio.Contacto())
            If _lst Is Nothing Then Exit Sub

            Dim _idx As Integer

            For _idx = 0 To _lst.Length - 1
                If (_lst(_idx).Id = _item.Id) Then
                    ' FocusedRowHandle takes a row handle of the view, while _idx is a position in
                    ' the source array. GetRowHandle maps one to the other, so sorting, filtering
                    ' or grouping do not change which contact gets focused.
                    _grid.FocusedRowHandle = _grid.GetRowHandle(_idx)
                    ' The first match ends the search, so with duplicate Ids the earliest array
                    ' element is focused, unlike the combo overload, where the last matching item
                    ' wins.
                    Exit Sub
                End If
            Next
        End Sub
    End Class

    ''' <summary>
    ''' The same combo helpers for DigitalData.Dictionary.Country, keyed by Code instead of Id; here
    ''' too the class name hides the domain type, so that type is always written qualified.
    ''' </summary>
    Public Class Country

        ''' <summary>
        ''' Selects the item whose value equals the country's Code, with the same Nothing checks,
        ''' unchanged selection on no match and last-match-wins loop as Contacto.SelectItem.
        ''' </summary>
        Public Shared Sub SelectItem(ByVal _combo As ImageComboBoxEdit, ByVal _item As DigitalData.Dictionary.Country)
            If _combo.Properties.Items Is Nothing Then Exit Sub
            If _item Is Nothing Then Exit Sub

            Dim _idx As Integer

            For _idx = 0 To _combo.Properties.Items.Count - 1
                If ((CInt(CType(_combo.Properties.Items(_idx), ImageComboBoxItem).Value) = _item.Code)) Then
                    _combo.SelectedIndex = _idx
                End If
            Next
        End Sub

        ''' <summary>
        ''' Turns the selection back into a country through Country.FindByCode on the stored Code;
        ''' as with Contacto.SelectedItem, a selection must exist or reading Value throws.
        ''' </summary>
        Public Shared Function SelectedItem(ByVal _combo As ImageComboBoxEdit) As DigitalData.Dictionary.Country
            Dim _item As ImageComboBoxItem = CType(_combo.SelectedItem, ImageComboBoxItem)
            Dim _idx As Integer = CType(_item.Value, Integer)

            Return DigitalData.Dictionary.Country.FindByCode(_item.Value)
        End Function

        ''' <summary>
        ''' Rebuilds the list with an optional Ninguno entry followed by the countries of
        ''' Country.All. Each item shows the culture name and prefix and stores Code as its value,
        ''' the value SelectItem compares against.
        ''' </summary>
        Public Shared Sub FillCombo(ByVal _combo As ImageComboBoxEdit, ByVal _displayNinguno As Boolean)
            ' Repeated calls therefore rebuild the list rather than extend it.
            _combo.Properties.Items.Clear()

            With _combo.Properties.Items
                .BeginUpdate()

                Try
                    If _displayNinguno Then
                        ' Ninguno, when requested, comes before every country, so it becomes the
                        ' default selection at the end.
                        .Add(New ImageComboBoxItem(DigitalData.Dictionary.Country.Ninguno.Name, DigitalData.Dictionary.Country.Ninguno.Code, 0))
                    End If

                    Dim _country As DigitalData.Dictionary.Country

                    ' Country.All is enumerated as it comes, with no sorting and no filter like
                    ' Contacto's Id > 0, so every country it yields gets an entry.
                    For Each _country In DigitalData.Dictionary.Country.All
                        ' The display text is built as "{CultureName} (+{Prefix})"; for example, a
                        ' country with CultureName Suomi and Prefix 358 shows as "Suomi (+358)".
                        ' Only the text carries the prefix, while the value stays Code.
                        .Add(New ImageComboBoxItem( _
                            String.Format("{0} (+{1})", _country.CultureName, _country.Prefix), _
                         _country.Code, _
                         0 _
                        ))
                    Next

                Finally
                    .EndUpdate()
                End Try
            End With

            ' Index 0 is selected without checking the count first, unlike Contacto.Fill; that
            ' item is Ninguno when requested, otherwise the first country from Country.All.
            _combo.SelectedIndex = 0
        End Sub

    End Class

End Namespace

Namespace My.Resources

    ''' <summary>
    ''' The same lazily loaded string-table pattern as resRemotas, reading the table
    ''' "Obrator.frmReintegracioTotalLocal"; its cache and culture fields are independent of every
    ''' other class here.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0")> _
    Friend Class frmReintegracioTotalLocal

        ''' <summary>
        ''' Shared fields belong to their own class, so this cache is separate from resRemotas'
        ''' field of the same name.
        ''' </summary>
        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Devuelve el caché de ResourceManager utilizado por esta clase.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' Same unlocked lazy creation as in resRemotas: the first read of any property
                ' here builds the manager.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' This base name must match the embedded resource exactly, or the first lookup
                    ' throws MissingManifestResourceException.
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.frmReintegracioTotalLocal", GetType(frmReintegracioTotalLocal).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Invalida la propiedad CurrentUICulture del subproceso actual para todas las
        '''  búsquedas de recursos mediante esta clase de recursos fuertemente tipados.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                ' A culture set here affects only this class's lookups.
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property msgAdvertencia() As String
            Get
                ' Each msg property is a single GetString with its own key; a key absent from
                ' every culture returns Nothing rather than raising an error.
                Return ResourceManager.GetString("msgAdvertencia", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgContinueNoCopyDB() As String
            Get
                Return ResourceManager.GetString("msgContinueNoCopyDB", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgCreatingDBCopy() As String
            Get
                Return ResourceManager.GetString("msgCreatingDBCopy", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgCreatingObjects() As String
            Get
                Return ResourceManager.GetString("msgCreatingObjects", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgDesinteg() As String
            Get
                Return ResourceManager.GetString("msgDesinteg", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgDesintegVEH() As String
            Get
                Return ResourceManager.GetString("msgDesintegVEH", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgDesintegXOF() As String
            Get
                Return ResourceManager.GetString("msgDesintegXOF", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgDoit() As String
            Get
                Return ResourceManager.GetString("msgDoit", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgFilesNotFound() As String
            Get
                Return ResourceManager.GetString("msgFilesNotFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgInteg() As String
            Get
                Return ResourceManager.GetString("msgInteg", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' msgMySQL1 and msgMySQL2 are separate keys and nothing here joins them, so a caller
        ''' needing both texts reads and combines both properties.
        ''' </summary>
        Friend Shared ReadOnly Property msgMySQL1() As String
            Get
                Return ResourceManager.GetString("msgMySQL1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgMySQL2() As String
            Get
                Return ResourceManager.GetString("msgMySQL2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgProcessNotCompleted() As String
            Get
                Return ResourceManager.GetString("msgProcessNotCompleted", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgQuestion() As String
            Get
                Return ResourceManager.GetString("msgQuestion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgQuestionNoCopy() As String
            Get
                Return ResourceManager.GetString("msgQuestionNoCopy", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgReintegOK() As String
            Get
                Return ResourceManager.GetString("msgReintegOK", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgReintegVEH() As String
            Get
                Return ResourceManager.GetString("msgReintegVEH", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgReintegXOF() As String
            Get
                Return ResourceManager.GetString("msgReintegXOF", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgSearchingVEH() As String
            Get
                Return ResourceManager.GetString("msgSearchingVEH", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgSearchingXOF() As String
            Get
                Return ResourceManager.GetString("msgSearchingXOF", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgUserCopyDB() As String
            Get
                Return ResourceManager.GetString("msgUserCopyDB", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgUserDontWant() As String
            Get
                Return ResourceManager.GetString("msgUserDontWant", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgVerifingFiles() As String
            Get
                Return ResourceManager.GetString("msgVerifingFiles", resourceCulture)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A variant of the same pattern with Public members, a private constructor and NotInheritable,
    ''' so it can be neither instantiated nor derived from; besides plain string properties it adds
    ''' three Format functions that fill a placeholder in a stored template.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("DMKSoftware.CodeGenerators.Tools.StronglyTypedResourceBuilderEx", "2.0.0.0")> _
    Public NotInheritable Class IniciLocal

        ''' <summary>
        ''' Despite the leading underscore it works like the other classes' caches: created on first
        ''' read, never reset here.
        ''' </summary>
        Private Shared _resourceManager As Global.System.Resources.ResourceManager

        ''' <summary>
        ''' Used both to pick the translation in every lookup and, in the Format functions, as the
        ''' format provider for the argument.
        ''' </summary>
        Private Shared _resourceCulture As Global.System.Globalization.CultureInfo

        ''' <summary>
        ''' Private: with all members shared, no code outside the class can create an instance.
        ''' </summary>
        Private Sub New()
            MyBase.New()
        End Sub

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(_resourceManager, Nothing) Then
                    ' Same base-name rule: "Obrator.IniciLocal" must match the embedded
                    ' resource name for these strings.
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.IniciLocal", GetType(IniciLocal).Assembly)
                    _resourceManager = temp
                End If
                Return _resourceManager
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return _resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                _resourceCulture = value
            End Set
        End Property

        ''' <summary>
        ''' The numbered _linia keys are separate entries fetched one by one; no property joins
        ''' them, so a caller wanting several reads each one.
        ''' </summary>
        Public Shared ReadOnly Property Beta_linia1() As String
            Get
                Return ResourceManager.GetString("Beta_linia1", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Beta_linia2() As String
            Get
                Return ResourceManager.GetString("Beta_linia2", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Beta_linia3() As String
            Get
                Return ResourceManager.GetString("Beta_linia3", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Beta_linia4() As String
            Get
                Return ResourceManager.GetString("Beta_linia4", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Beta_linia5() As String
            Get
                Return ResourceManager.GetString("Beta_linia5", _resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' Each property name equals its key character for character; changing a key string here
        ''' needs the same change in the resource table, or the property returns Nothing.
        ''' </summary>
        Public Shared ReadOnly Property CampactarError() As String
            Get
                Return ResourceManager.GetString("CampactarError", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CampactarMessOK() As String
            Get
                Return ResourceManager.GetString("CampactarMessOK", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CompactarOK() As String
            Get
                Return ResourceManager.GetString("CompactarOK", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ConexioFault() As String
            Get
                Return ResourceManager.GetString("ConexioFault", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ConexioOK() As String
            Get
                Return ResourceManager.GetString("ConexioOK", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ConexioProcess() As String
            Get
                Return ResourceManager.GetString("ConexioProcess", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DBnotConnected_linia1() As String
            Get
                Return ResourceManager.GetString("DBnotConnected_linia1", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DBnotConnected_linia2() As String
            Get
                Return ResourceManager.GetString("DBnotConnected_linia2", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FormDoError() As String
            Get
                Return ResourceManager.GetString("FormDoError", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FormGoError() As String
            Get
                Return ResourceManager.GetString("FormGoError", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HardwareError_linia1() As String
            Get
                Return ResourceManager.GetString("HardwareError_linia1", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HardwareError_linia2() As String
            Get
                Return ResourceManager.GetString("HardwareError_linia2", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HardwareIdEmpty_linia1() As String
            Get
                Return ResourceManager.GetString("HardwareIdEmpty_linia1", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HardwareIdEmpty_linia2() As String
            Get
                Return ResourceManager.GetString("HardwareIdEmpty_linia2", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HardwareIdEmpty_linia3() As String
            Get
                Return ResourceManager.GetString("HardwareIdEmpty_linia3", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LicenseExpired() As String
            Get
                Return ResourceManager.GetString("LicenseExpired", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LlicenciaError_linia1() As String
            Get
                Return ResourceManager.GetString("LlicenciaError_linia1", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LlicenciaError_linia2() As String
            Get
                Return ResourceManager.GetString("LlicenciaError_linia2", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ParametersPassword() As String
            Get
                Return ResourceManager.GetString("ParametersPassword", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Reintegra_linia1() As String
            Get
                Return ResourceManager.GetString("Reintegra_linia1", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Reintegra_linia2() As String
            Get
                Return ResourceManager.GetString("Reintegra_linia2", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Reintegra_linia3() As String
            Get
                Return ResourceManager.GetString("Reintegra_linia3", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Reintegra_titol() As String
            Get
                Return ResourceManager.GetString("Reintegra_titol", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Sortir() As String
            Get
                Return ResourceManager.GetString("Sortir", _resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the raw template for this key with its placeholders unfilled;
        ''' SupportContractAboutToExpireFormat below reads the same key and substitutes its
        ''' argument.
        ''' </summary>
        Public Shared ReadOnly Property SupportContractAboutToExpire() As String
            Get
                Return ResourceManager.GetString("SupportContractAboutToExpire", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SupportContractExpired() As String
            Get
                Return ResourceManager.GetString("SupportContractExpired", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SupportContractOk() As String
            Get
                Return ResourceManager.GetString("SupportContractOk", _resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' Formats the SupportContractAboutToExpire template with arg0 under _resourceCulture,
        ''' which also chooses the template's translation. While it is Nothing, the template follows
        ''' CurrentUICulture and the argument is formatted with CurrentCulture. A {0} in the
        ''' template receives arg0; a {1} or higher throws FormatException, since only one argument
        ''' is supplied, and a missing key makes String.Format throw ArgumentNullException.
        ''' </summary>
        Public Shared Function SupportContractAboutToExpireFormat(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, ResourceManager.GetString("SupportContractAboutToExpire", _resourceCulture), arg0)
        End Function

        ''' <summary>
        ''' Same steps for the SupportContractExpired template; a Date arg0, for instance, is
        ''' written in the date format of the chosen culture.
        ''' </summary>
        Public Shared Function SupportContractExpiredFormat(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, ResourceManager.GetString("SupportContractExpired", _resourceCulture), arg0)
        End Function

        ''' <summary>
        ''' Same steps for SupportContractOk. All three functions share one culture field, so
        ''' setting Culture changes both the language and the number and date formatting of every
        ''' result.
        ''' </summary>
        Public Shared Function SupportContractOkFormat(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, ResourceManager.GetString("SupportContractOk", _resourceCulture), arg0)
        End Function
    End Class

    '''<summary>
    '''  Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Class Mensajes

        ''' <summary>
        ''' Cache for the "Obrator.Mensajes" table, created on the first read of any property and
        ''' never reset here.
        ''' </summary>
        Private Shared resourceMan As Global.System.Resources.ResourceManager

        ''' <summary>
        ''' Culture override for Mensajes lookups only; Nothing means the thread's UI culture.
        ''' </summary>
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        ''' <summary>
        ''' The attribute only silences a code-analysis rule about the uncalled constructor; with
        ''' all members shared, the constructor has no work to do.
        ''' </summary>
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Devuelve la instancia de ResourceManager almacenada en caché utilizada por esta clase.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' Same base-name rule: "Obrator.Mensajes" must match the embedded resource
                    ' name for these strings.
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.Mensajes", GetType(Mensajes).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Reemplaza la propiedad CurrentUICulture del subproceso actual para todas las
        '''  búsquedas de recursos mediante esta clase de recursos fuertemente tipados.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        ''' <summary>
        ''' The same single-key lookup as every property in this class: the text for the current
        ''' culture, or Nothing when the key exists in no table.
        ''' </summary>
        Public Shared ReadOnly Property AccionNoDisponible() As String
            Get
                Return ResourceManager.GetString("AccionNoDisponible", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Aviso_ParametroAcceleracionNoDefinido() As String
            Get
                Return ResourceManager.GetString("Aviso_ParametroAcceleracionNoDefinido", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Caption_Aviso() As String
            Get
                Return ResourceManager.GetString("Caption_Aviso", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Caption_ImportacionFinalizada() As String
            Get
                Return ResourceManager.GetString("Caption_ImportacionFinalizada", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Caption_Pregunta() As String
            Get
                Return ResourceManager.GetString("Caption_Pregunta", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorGrabarInfoBD() As String
            Get
                Return ResourceManager.GetString("ErrorGrabarInfoBD", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ImportacionCompleta() As String
            Get
                Return ResourceManager.GetString("ImportacionCompleta", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ImportacionIncompleta() As String
            Get
                Return ResourceManager.GetString("ImportacionIncompleta", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property InstalacionIncorrecta() As String
            Get
                Return ResourceManager.GetString("InstalacionIncorrecta", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NoDefinidoIPoServidorFTP() As String
            Get
                Return ResourceManager.GetString("NoDefinidoIPoServidorFTP", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' The key contains ñ; since keys are compared exactly, the resource table must spell it
        ''' with the same characters for the lookup to succeed.
        ''' </summary>
        Public Shared ReadOnly Property Pregunta_AñadirConductor() As String
            Get
                Return ResourceManager.GetString("Pregunta_AñadirConductor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Pregunta_AñadirVehiculo() As String
            Get
                Return ResourceManager.GetString("Pregunta_AñadirVehiculo", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property QuestionConfirmarOperacion() As String
            Get
                Return ResourceManager.GetString("QuestionConfirmarOperacion", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SeleccionarDiasConDatosPanelIzquierda() As String
            Get
                Return ResourceManager.GetString("SeleccionarDiasConDatosPanelIzquierda", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SeleccionarFichero() As String
            Get
                Return ResourceManager.GetString("SeleccionarFichero", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SolucionarProblemaReIntentar() As String
            Get
                Return ResourceManager.GetString("SolucionarProblemaReIntentar", resourceCulture)
            End Get
        End Property
    End Class

    '''<summary>
    '''  Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0")> _
    Public Class resRevisiones

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Devuelve la instancia de ResourceManager almacenada en caché utilizada por esta clase.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' Same lazy creation: the first read of any property below builds this class's
                ' manager.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' Same base-name rule: "Obrator.resRevisiones" must match the embedded
                    ' resource name for these strings.
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.resRevisiones", GetType(resRevisiones).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Reemplaza la propiedad CurrentUICulture del subproceso actual para todas las
        '''  búsquedas de recursos mediante esta clase de recursos fuertemente tipados.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                ' Only this class's lookups use the culture set here.
                resourceCulture = value
            End Set
        End Property

        ''' <summary>
        ''' Caption is looked up only in the resRevisiones table; an entry of the same name in
        ''' another class's table is a different string.
        ''' </summary>
        Public Shared ReadOnly Property Caption() As String
            Get
                Return ResourceManager.GetString("Caption", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorDate() As String
            Get
                Return ResourceManager.GetString("ErrorDate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorInsertRevision() As String
            Get
                Return ResourceManager.GetString("ErrorInsertRevision", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorKm() As String
            Get
                Return ResourceManager.GetString("ErrorKm", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorUpdate() As String
            Get
                Return ResourceManager.GetString("ErrorUpdate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property MessageOk() As String
            Get
                Return ResourceManager.GetString("MessageOk", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property QuestionDisableBrandVehicles() As String
            Get
                Return ResourceManager.GetString("QuestionDisableBrandVehicles", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property QuestionEnableBrandVehicles() As String
            Get
                Return ResourceManager.GetString("QuestionEnableBrandVehicles", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' Like every property here, this returns Nothing when the key is absent from all cultures,
        ''' but throws MissingManifestResourceException if the base name above matches no embedded
        ''' resource.
        ''' </summary>
        Public Shared ReadOnly Property TextViewOnlySelectedBrand() As String
            Get
                Return ResourceManager.GetString("TextViewOnlySelectedBrand", resourceCulture)
            End Get
        End Property
    End Class

End Namespace
