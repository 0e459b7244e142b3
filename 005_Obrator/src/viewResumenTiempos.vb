Option Compare Text

Imports DigitalData
Imports DigitalData.GUI.Errors
Imports DevExpress.XtraReports.UI
Imports DigitalData.GUI
Imports DigitalData.Reports
Imports DigitalReports


Partial Public Class viewResumenTiempos
    Inherits DevExpress.XtraEditors.XtraForm

    Private myApp As App = App.GetInstance

    Private m_Flota As Dominio.Flota = Dominio.Flota.TODAS
    Private m_ExternalCodeD As String = String.Empty
    Private m_Conductor As Integer = 0
    Private m_DataInicial As Date = Nothing
    Private m_DataFinal As Date = Nothing
    ''' <summary>
    ''' These indexes must match the order of the items in Options: page break 0, night 1, detail 2,
    ''' count manual pauses 3. DefineScreen sets the captions by the same positions.
    ''' </summary>
    Private Const ItemNIght As Integer = 1
    Private Const ItemPageBreak As Integer = 0
    Private Const ItemShowDetail As Integer = 2
    Private Const ItemCountPauseManual As Integer = 3
    Private Dades As New ArrayList
    Private Const SHOW_NINGUNA As Boolean = True
    Private Const SHOW_TODAS As Boolean = True
    Private Const ONLY_ENABLE As Boolean = True

#Region "Dades que gestionem en cada línia del report"


    ''' <summary>
    ''' This class holds one report row per disk. The report binds to its properties by name string,
    ''' so renaming a property means changing the matching strings in PrintReport too. Minutes are
    ''' kept as integers for summing and also as "hh:mm" text for the detail lines.
    ''' </summary>
    Private Class DadesFormatades

        ''' <summary>
        ''' Data del disc. Per ordenar
        ''' </summary>
        Private _DateDisk As Date = Nothing

        ''' <summary>
        ''' identificador del disc
        ''' </summary>
        Private _IdDisk As Integer = 0

        ''' <summary>
        ''' Nom de lxconductor a quqi correspon el disc
        ''' </summary>
        Private _VisualNameXof As String = ""
        ''' <summary>
        ''' Codi extern del conductor
        ''' </summary>
        Private m_ExternalCodeD As String = String.Empty

        ''' <summary>
        ''' Numero de targeta
        ''' </summary>
        Private _CardNumber As String = ""

        ''' <summary>
        ''' Hora i minut de principi del report
        ''' </summary>
        Private _BeginTime As String = ""

        ''' <summary>
        ''' Hora i minut de final del report
        ''' </summary>
        Private _EndTime As String = ""

        ''' <summary>
        ''' Temps inici timestamp
        ''' </summary>
        Private _BeginSeconds As Integer = 0

        ''' <summary>
        ''' Temps final timestamp
        ''' </summary>
        Private _EndSeconds As Integer = 0

        ''' <summary>
        ''' Nom del país de l'inici
        ''' </summary>
        Private m_BeginNation As String = String.Empty

        ''' <summary>
        ''' Nom del país del final
        ''' </summary>
        Private m_EndNation As String = String.Empty

        ''' <summary>
        ''' Kms recorregut
        ''' </summary>
        Private _TotalKms As Integer = 0

        ''' <summary>
        ''' Minuts drive
        ''' </summary>
        Private _TotalMinutesDrive As Integer = 0

        ''' <summary>
        ''' Minuts pause (totals)
        ''' </summary>
        Private _TotalMinutesPause As Integer = 0

        ''' <summary>
        ''' Minuts pause (manual)
        ''' </summary>
        Private _TotalMinutesPauseManual As Integer = 0

        ''' <summary>
        ''' Minuts pause (sense manual)
        ''' </summary>
        Private _TotalMinutesPauseWithoutManual As Integer = 0

        ''' <summary>
        ''' Minuts work
        ''' </summary>
        Private _TotalMinutesWork As Integer = 0

        ''' <summary>
        ''' Minut available
        ''' </summary>
        Private _TotalMinutesAvailable As Integer = 0

        ''' <summary>
        ''' Minuts CTD
        ''' </summary>
        Private _TotalMinutesCTD As Integer = 0

        ''' <summary>
        ''' Minuts drive (nocturn)
        ''' </summary>
        Private _TotalMinutesDriveNight As Integer = 0

        ''' <summary>
        ''' Minuts pause (nocturn)
        ''' </summary>
        Private _TotalMinutesPauseNight As Integer = 0

        ''' <summary>
        ''' minuts pause manual (nocturn)
        ''' </summary>
        Private _TotalMinutesPauseManualNight As Integer = 0

        ''' <summary>
        ''' Minuts pause sense manual (nocturn)
        ''' </summary>
        Private _TotalMinutesPauseWithoutManualNight As Integer = 0

        ''' <summary>
        ''' Minuts work (nocturn)
        ''' </summary>
        Private _TotalMinutesWorkNight As Integer = 0

        ''' <summary>
        ''' Minuts avialable (nocturn)
        ''' </summary>
        Private _TotalMinutesAvailableNight As Integer = 0

        ''' <summary>
        ''' Minuts CTD (nocturn)
        ''' </summary>
        Private _TotalMinutesCTDNight As Integer = 0

        ''' <summary>
        ''' Temps drive (hora i minut)
        ''' </summary>
        Private _TotalTempsDrive As String = ""

        ''' <summary>
        ''' Temps pause (hora i minut)
        ''' </summary>
        Private _TotalTempsPause As String = ""

        ''' <summary>
        ''' temps pause manual (hora i minut)
        ''' </summary>
        Private _TotalTempsPauseManual As String = ""


        ''' <summary>
        ''' Temps pause sense manual (hora i minut)
        ''' </summary>
        Private _TotalTempsPauseWithoutManual As String = ""


        ''' <summary>
        ''' Temps wark (hora i minut)
        ''' </summary>
        Private _TotalTempsWork As String = ""

        ''' <summary>
        ''' temps avalable
        ''' </summary>
        Private _TotalTempsAvailable As String = ""

        ''' <summary>
        ''' Temps drive (nocturn) (hora i minut)
        ''' </summary>
        Private _TotalTempsDriveNight As String = ""

        ''' <summary>
        ''' Temps pause (nocturn) (hora i minut)
        ''' </summary>
        Private _TotalTempsPauseNight As String = ""

        ''' <summary>
        ''' Temps pause manual (nocturn) (hora i minut)
        ''' </summary>
        Private _TotalTempsPauseManualNight As String = ""

        ''' <summary>
        ''' Temps pause sense manual (nocturn) (hora i minut)
        ''' </summary>
        Private _TotalTempsPauseWithoutManualNight As String = ""

        ''' <summary>
        ''' Temps work (nocturn) (hora i minut)
        ''' </summary>
        Private _TotalTempsWorkNight As String = ""

        ''' <summary>
        ''' Temps avialable (nocturn) (hora i minut)
        ''' </summary>
        Private _TotalTempsAvailableNight As String = ""

        ''' <summary>
        ''' Semana
        ''' </summary>
        Private _Week As String = ""

        ''' <summary>
        ''' Mes
        ''' </summary>
        Private _Month As String = ""

        ''' <summary>
        ''' Mes llegible
        ''' </summary>
        Private _VisualMonth As String = ""


        ''' <summary>
        ''' Codi pais del XOF. 
        ''' NOTA: Es pot considerar que parlem d'un codi de pais ISO 
        ''' </summary>
        Private _CountryXof As String = ""

        ''' <summary>
        ''' True si al disc hi ha hagut alguna simulació que ha inclòs 
        ''' el canvi de data final
        ''' </summary>
        Private _IsSimulateEndDate As Boolean

        ''' <summary>
        ''' True si al disc hi ha hagut alguna simulació que ha inclòs 
        ''' el canvi de kms de inci
        ''' </summary>
        Private _IsSimulateKmsBegin As Boolean

        ''' <summary>
        ''' True si al disc hi ha hagut alguna simulació que ha inclòs 
        ''' EL CANVI DE KMS DE FINAL
        ''' </summary>
        Private _IsSimulateKmsEnd As Boolean


        ''' <summary>
        ''' An empty plate is the test this form uses to tell a disk apart when filtering rows and
        ''' filling in nations.
        ''' </summary>
        Public Property Matricula() As String
            Get
                Return m_Matricula
            End Get
            Set(ByVal Value As String)
                m_Matricula = Value
            End Set
        End Property
        Private m_Matricula As String = String.Empty

        'Data del disc. Per ordenar
        Public Property DateDisk() As Date
            Get
                Return _DateDisk
            End Get
            Set(ByVal Value As Date)
                _DateDisk = Value
            End Set
        End Property

        'identificador del disc
        Public Property IdDisk() As Integer
            Get
                Return _IdDisk
            End Get
            Set(ByVal Value As Integer)
                _IdDisk = Value
            End Set
        End Property

        'Nom de lxconductor a quqi correspon el disc
        Public Property VisualNameXof() As String
            Get
                Return _VisualNameXof
            End Get
            Set(ByVal Value As String)
                _VisualNameXof = Value
            End Set
        End Property
        ''' <summary>
        ''' MInterpreta si el codi extern del disc conté info.
        ''' </summary>
        Friend ReadOnly Property HasExternalCode As Boolean
            Get
                ' Both Nothing and an empty string count as having no external code.
                Return Not String.IsNullOrEmpty(ExternalCodeD)
            End Get
        End Property


        ''' <summary>
        ''' With a code, the result reads as the name followed by the code in parentheses. Without
        ''' one, it is the name alone.
        ''' </summary>
        Public ReadOnly Property VisualNameXofAndExternalCode() As String
            Get
                If HasExternalCode Then
                    Return VisualNameXof & " (" & ExternalCodeD & ")"
                Else
                    Return VisualNameXof
                End If
            End Get
        End Property

        Public Property ExternalCodeD() As String
            Get
                Return m_ExternalCodeD
            End Get
            Set(ByVal Value As String)
                m_ExternalCodeD = Value
            End Set
        End Property

        'Numero de targeta
        Public Property CardNumber() As String
            Get
                Return _CardNumber
            End Get
            Set(ByVal Value As String)
                _CardNumber = Value
            End Set
        End Property

        'Hora i minut de principi del report
        Public Property BeginTime() As String
            Get
                Return _BeginTime
            End Get
            Set(ByVal Value As String)
                _BeginTime = Value
            End Set
        End Property

        'Hora i minut de final del report
        Public Property EndTime() As String
            Get
                Return _EndTime
            End Get
            Set(ByVal Value As String)
                _EndTime = Value
            End Set
        End Property

        'Temps inici timestamp
        Public Property BeginSeconds() As Integer
            Get
                Return _BeginSeconds
            End Get
            Set(ByVal Value As Integer)
                _BeginSeconds = Value
            End Set
        End Property

        'Temps final timestamp
        Public Property EndSeconds() As Integer
            Get
                Return _EndSeconds
            End Get
            Set(ByVal Value As Integer)
                _EndSeconds = Value
            End Set
        End Property

        'Nom del país de l'inici
        Public Property BeginNation() As String
            Get
                Return m_BeginNation
            End Get
            Set(ByVal Value As String)
                m_BeginNation = Value
            End Set
        End Property

        'Nom del país del final
        Public Property EndNation() As String
            Get
                Return m_EndNation
            End Get
            Set(ByVal Value As String)
                m_EndNation = Value
            End Set
        End Property

        'Kms recorregut
        Public Property TotalKms() As Integer
            Get
                Return _TotalKms
            End Get
            Set(ByVal Value As Integer)
                _TotalKms = Value
            End Set
        End Property

        'Minuts periode de drive
        Public Property TotalMinutesDrive() As Integer
            Get
                Return _TotalMinutesDrive
            End Get
            Set(ByVal Value As Integer)
                _TotalMinutesDrive = Value
            End Set
        End Property

        'Minuts periode de pause
        Public Property TotalMinutesPause() As Integer
            Get
                Return _TotalMinutesPause
            End Get
            Set(ByVal Value As Integer)
                _TotalMinutesPause = Value
            End Set
        End Property


        'Minuts periode de pause manual
        Public Property TotalMinutesPauseManual() As Integer
            Get
                Return _TotalMinutesPauseManual
            End Get
            Set(ByVal Value As Integer)
                _TotalMinutesPauseManual = Value
            End Set
        End Property

        'Minuts periode de pause sense manual
        Public Property TotalMinutesPauseWithoutManual() As Integer
            Get
                Return _TotalMinutesPauseWithoutManual
            End Get
            Set(ByVal Value As Integer)
                _TotalMinutesPauseWithoutManual = Value
            End Set
        End Property

        'Minuts periode de work
        Public Property TotalMinutesWork() As Integer
            Get
                Return _TotalMinutesWork
            End Get
            Set(ByVal Value As Integer)
                _TotalMinutesWork = Value
            End Set
        End Property

        'Minuts temps avalable
        Public Property TotalMinutesAvailable() As Integer
            Get
                Return _TotalMinutesAvailable
            End Get
            Set(ByVal Value As Integer)
                _TotalMinutesAvailable = Value
            End Set
        End Property

        'Minuts Ctd
        Public Property TotalMinutesCTD() As Integer
            Get
                Return _TotalMinutesCTD
            End Get
            Set(ByVal Value As Integer)
                _TotalMinutesCTD = Value
            End Set
        End Property

        'Minuts periode de drive nocturn
        Public Property TotalMinutesDriveNight() As Integer
            Get
                Return _TotalMinutesDriveNight
            End Get
            Set(ByVal Value As Integer)
                _TotalMinutesDriveNight = Value
            End Set
        End Property

        'Minuts periode de pause nocturn
        Public Property TotalMinutesPauseNight() As Integer
            Get
                Return _TotalMinutesPauseNight
            End Get
            Set(ByVal Value As Integer)
                _TotalMinutesPauseNight = Value
            End Set
        End Property

        'Minuts periode de pause nocturn sense manual
        Public Property TotalMinutesPauseWithoutManualNight() As Integer
            Get
                Return _TotalMinutesPauseWithoutManualNight
            End Get
            Set(ByVal Value As Integer)
                _TotalMinutesPauseWithoutManualNight = Value
            End Set
        End Property

        'Minuts periode de pause nocturn manual
        Public Property TotalMinutesPauseManualNight() As Integer
            Get
                Return _TotalMinutesPauseManualNight
            End Get
            Set(ByVal Value As Integer)
                _TotalMinutesPauseManualNight = Value
            End Set
        End Property
        'Minuts periode de work nocturn
        Public Property TotalMinutesWorkNight() As Integer
            Get
                Return _TotalMinutesWorkNight
            End Get
            Set(ByVal Value As Integer)
                _TotalMinutesWorkNight = Value
            End Set
        End Property

        'Minuts avalable nocturn
        Public Property TotalMinutesAvailableNight() As Integer
            Get
                Return _TotalMinutesAvailableNight
            End Get
            Set(ByVal Value As Integer)
                _TotalMinutesAvailableNight = Value
            End Set
        End Property

        'Minuts Ctd
        Public Property TotalMinutesCTDNight() As Integer
            Get
                Return _TotalMinutesCTDNight
            End Get
            Set(ByVal Value As Integer)
                _TotalMinutesCTDNight = Value
            End Set
        End Property

        'Temps drive nocturn
        Public Property TotalTempsDriveNight() As String
            Get
                Return _TotalTempsDriveNight
            End Get
            Set(ByVal Value As String)
                _TotalTempsDriveNight = Value
            End Set
        End Property

        'Temps pause manual nocturn (hora i minut)
        Public Property TotalTempsPauseManualNight() As String
            Get
                Return _TotalTempsPauseManualNight
            End Get
            Set(ByVal Value As String)
                _TotalTempsPauseManualNight = Value
            End Set
        End Property

        'Temps pause sense manual nocturn (hora i minut)
        Public Property TotalTempsPauseWithoutManualNight() As String
            Get
                Return _TotalTempsPauseWithoutManualNight
            End Get
            Set(ByVal Value As String)
                _TotalTempsPauseWithoutManualNight = Value
            End Set
        End Property

        'Temps pause nocturn
        Public Property TotalTempsPauseNight() As String
            Get
                Return _TotalTempsPauseNight
            End Get
            Set(ByVal Value As String)
                _TotalTempsPauseNight = Value
            End Set
        End Property

        'Temps work nocturn
        Public Property TotalTempsWorkNight() As String
            Get
                Return _TotalTempsWorkNight
            End Get
            Set(ByVal Value As String)
                _TotalTempsWorkNight = Value
            End Set
        End Property

        'Temps avalable nocturn
        Public Property TotalTempsAvailableNight() As String
            Get
                Return _TotalTempsAvailableNight
            End Get
            Set(ByVal Value As String)
                _TotalTempsAvailableNight = Value
            End Set
        End Property

        'Temps drive general
        Public Property TotalTempsDrive() As String
            Get
                Return _TotalTempsDrive
            End Get
            Set(ByVal Value As String)
                _TotalTempsDrive = Value
            End Set
        End Property

        ' temps pause manual general
        Public Property TotalTempsPauseManual() As String
            Get
                Return _TotalTempsPauseManual
            End Get
            Set(ByVal Value As String)
                _TotalTempsPauseManual = Value
            End Set
        End Property

        'Temps pause
        Public Property TotalTempsPause() As String
            Get
                Return _TotalTempsPause
            End Get
            Set(ByVal Value As String)
                _TotalTempsPause = Value
            End Set
        End Property

        'Temps pause sense manual
        Public Property TotalTempsPauseWithoutManual() As String
            Get
                Return _TotalTempsPauseWithoutManual
            End Get
            Set(ByVal Value As String)
                _TotalTempsPauseWithoutManual = Value
            End Set
        End Property

        'Temps work
        Public Property TotalTempsWork() As String
            Get
                Return _TotalTempsWork
            End Get
            Set(ByVal Value As String)
                _TotalTempsWork = Value
            End Set
        End Property

        'Temps avalable
        Public Property TotalTempsAvailable() As String
            Get
                Return _TotalTempsAvailable
            End Get
            Set(ByVal Value As String)
                _TotalTempsAvailable = Value
            End Set
        End Property

        'Temps CTD (hora i minut)
        Public Property TotalTempsCTD As String = ""

        'Temps CTD nocturn (hora i minut)
        Public Property TotalTempsCTDNight As String = ""

        'Semana
        Public Property Week() As String
            Get
                Return _Week
            End Get
            Set(ByVal Value As String)
                _Week = Value
            End Set
        End Property

        'Mes
        Public Property Month() As String
            Get
                Return _Month
            End Get
            Set(ByVal Value As String)
                _Month = Value
            End Set
        End Property

        'Mes llegible
        Public Property VisualMonth() As String
            Get
                Return _VisualMonth
            End Get
            Set(ByVal Value As String)
                _VisualMonth = Value
            End Set
        End Property


        'Codi pais del XOF.
        Public Property CountryXof() As String
            Get
                Return _CountryXof
            End Get
            Set(ByVal Value As String)
                _CountryXof = Value
            End Set
        End Property

        Public Property IsSimulateEndDate() As Boolean
            Get
                Return _IsSimulateEndDate
            End Get
            Set(ByVal Value As Boolean)
                _IsSimulateEndDate = Value
            End Set
        End Property

        Public Property IsSimulateKmsBegin() As Boolean
            Get
                Return _IsSimulateKmsBegin
            End Get
            Set(ByVal Value As Boolean)
                _IsSimulateKmsBegin = Value
            End Set
        End Property

        Public Property IsSimulateKmsend() As Boolean
            Get
                Return _IsSimulateKmsEnd
            End Get
            Set(ByVal Value As Boolean)
                _IsSimulateKmsEnd = Value
            End Set
        End Property

    End Class

#End Region

    ''' <summary>
    ''' DefineScreen also runs again on Load. Combos are refilled and options are reset from the
    ''' settings twice before the form is shown.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        DefineScreen()
    End Sub

    Private Sub viewHoresConductor_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any exception inside DefineScreen is caught there with no message, and the remaining
        ' setup steps are skipped.
        DefineScreen()

    End Sub

    Private Sub DefineScreen()
        Try


            Estil.FormObsolete(Me, False, True)

            Estil.Look(DefaultLookAndFeel)
            Estil.DateEdit(iDataInicial)
            Estil.DateEdit(iDataFinal)


            ' The order matters: fleets are filtered by the selected manager, and drivers by both
            ' manager and fleet. Each fill reads the EditValue of the combo filled before it.
            UI.Contacto.Fill(iResponsable, True, True)
            FillComboFlota()
            FillComboConductor()

            ' Item 0 must be the week choice and item 1 the month choice. Their values, loaded
            ' from resources, must be "Sem" and "Mes" for the Select Case in PrintReport.
            Agrupar.Properties.Items(0).Description = My.Resources.ReportsLocal.week
            Agrupar.Properties.Items(1).Description = My.Resources.ReportsLocal.month

            Options.Items(0).Value = My.Resources.ReportsLocal.optNewPageXOF
            Options.Items(1).Value = My.Resources.ReportsLocal.optNightTime
            Options.Items(2).Value = My.Resources.ReportsLocal.optShowDetail
            Options.Items(3).Value = My.Resources.ReportsLocal.optCountPausesManuals


            iDataInicial.EditValue = Today.AddMonths(-1)
            iDataFinal.EditValue = Today

            ' With night time turned off in the settings, the option is unchecked and disabled, so
            ' the user cannot switch it on here.
            If My.Settings.option_NightTime Then
                Options.Items(ItemNIght).CheckState = System.Windows.Forms.CheckState.Checked
                Options.Items(ItemNIght).Enabled = True
            Else
                Options.Items(ItemNIght).CheckState = System.Windows.Forms.CheckState.Unchecked
                Options.Items(ItemNIght).Enabled = False
            End If

            If My.Settings.OmplirDiesDeDescansManual Then
                Options.Items(ItemCountPauseManual).CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Options.Items(ItemCountPauseManual).CheckState = System.Windows.Forms.CheckState.Unchecked
            End If


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Any failure while reading parameters or building the report shows only its message, and no
    ''' preview opens.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnPrint.Click

        Try
            getParametersFromUser()
            PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Obrator")
        End Try

    End Sub

    ''' <summary>
    ''' Reads the fleet, the driver and the dates into the m_ fields PrintReport uses. A typed
    ''' external code stands for the driver combo; a code that matches no driver throws.
    ''' </summary>
    Private Sub getParametersFromUser()
        m_Flota = Dominio.Flota.Cache.All.FindById(CType(iFlota.EditValue, Integer))
        m_Conductor = CType(iConductor.EditValue, Integer)
        m_ExternalCodeD = iExternalCodeD.Text
        If Not String.IsNullOrEmpty(m_ExternalCodeD) Then
            Dim oXofer As DigitalData.Reports.Xofer = DigitalData.Reports.Xofer.DoRead(myApp.User, m_ExternalCodeD)
            If oXofer Is Nothing Then Throw New ApplicationException(My.Resources.mensajesValidacion.ExternalCodeC_Incorrecte)
            m_Conductor = oXofer.Id
        End If
        m_DataInicial = CDate(iDataInicial.EditValue)
        m_DataFinal = CDate(iDataFinal.EditValue)
    End Sub

    Private Sub FillComboFlota()

        ' #Aquest ajustme consisteix en que tal i com esta el tema
        '  _ Si el responsable es de tipus Transportista, obligatoriament ha d'estar definodaquest ajustemt on desde la flota es defineix un Transportista
        '  com el que ha treballat-hi
        '  _ En cas que el responsable seleccioant no sigui un transportista llavors es permet que es triali nnguna
        Dim Responsable As Dominio.Contacto

        ' CType turns an empty EditValue into 0 before the lookup. There is no Try here, so errors
        ' go to the caller.
        Responsable = Dominio.Contacto.Cache.All.FindById(CType(iResponsable.EditValue, Integer))
        UI.Flota.Fill(iFlota, Responsable.IsTodos, True, Responsable, True)

    End Sub

    Private Sub FillComboConductor()

        Try
            Xofer.FillComboName(Me.iConductor, Dominio.Contacto.Cache.All.FindById(CType(iResponsable.EditValue, Integer)), Dominio.Flota.Cache.All.FindById(CType(iFlota.EditValue, Integer)), Not My.Settings.VerSoloConductoresEmpresa)
        Catch ex As Exception
            MsgBox(My.Resources.ObratorLocal.FlotaSenseXOF, MsgBoxStyle.Exclamation)
        End Try

    End Sub


    ''' <summary>
    ''' This also handles iResponsable. A manager change therefore runs this handler and the one
    ''' below, and the driver list is rebuilt more than once. Only a fill that runs after
    ''' FillComboFlota sees the new fleet.
    ''' </summary>
    Private Sub iFlota_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iFlota.SelectedIndexChanged, iResponsable.SelectedIndexChanged
        FillComboConductor()
    End Sub
    ''' <summary>
    ''' The fleet list must be refilled before the driver list, because FillComboConductor reads
    ''' iFlota.EditValue.
    ''' </summary>
    Private Sub iResponsable_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles iResponsable.SelectedIndexChanged
        FillComboFlota()
        FillComboConductor()
    End Sub

    ''' <summary>
    ''' Each night schedule is added as a country code with its start and end seconds.
    ''' </summary>
    Private Sub carregaTimeNights(ByRef nightTime As DigitalTacho.Dictionary.NightTimeCollection)

        Dim TractarHoraris As New TractarHorariNocturn

        Dim col As New System.Collections.ArrayList
        col = TractarHoraris.getLlista()

        For Each HoraN As HorarioNocturno In col
            nightTime.Add(HoraN.CodiPais, HoraN.SegonsHoraInicial, HoraN.SegonsHoraFinal)
        Next


    End Sub
    ''' <summary>
    ''' This works on one group of disks from the same day. Any begin or end nation left blank is
    ''' filled from the group's edges. Example: three disks where only the middle one has a plate,
    ''' with begin "A" and end "B". The blank first and last disks both end up with begin "A" and
    ''' end "B". DadesFormatades is a class, so the changes land directly in the rows held by Dades.
    ''' </summary>
    Private Sub pCompletarPlacesDeDiscsManualsSensePlaceBis(ByVal _Items As List(Of DadesFormatades))
        If _Items Is Nothing Then Exit Sub

        ' A single disk in a day is left as it is, blanks included.
        If _Items.Count < 2 Then
            ' si nomes hi ha un disc amb places manuals,
            ' el deixem tal i com es, donat que 
            ' probablement representi realment el moment en que han posat o tret la MT.
            Exit Sub
        End If

        ' Si el primer disc (o primers consecutius) són de places manuals posem la primera
        ' país, ja que per referència non valida es la d'inici.
        ' No se si sempre es mostraria el país de manipulació
        Dim BeginNation As String = _Items(0).BeginNation
        Dim EndNation As String = _Items(_Items.Count - 1).EndNation
        Dim i As Integer

        ' When the first disk has neither a nation nor a plate, the begin nation comes from the
        ' first later disk that has a plate. That value can itself be empty.
        If String.IsNullOrEmpty(_Items(0).BeginNation) AndAlso String.IsNullOrEmpty(_Items(0).Matricula) Then
            For i = 1 To _Items.Count - 1
                If Not String.IsNullOrEmpty(_Items(i).Matricula) Then
                    BeginNation = _Items(i).BeginNation
                    Exit For
                End If
            Next
        End If

        ' This mirrors the step above for the end nation, searching backwards from the
        ' second-to-last disk.
        If String.IsNullOrEmpty(_Items(_Items.Count - 1).EndNation) AndAlso String.IsNullOrEmpty(_Items(_Items.Count - 1).Matricula) Then
            For i = _Items.Count - 2 To 0 Step -1
                If Not String.IsNullOrEmpty(_Items(i).Matricula) Then
                    EndNation = _Items(i).EndNation
                    Exit For
                End If
            Next
        End If


        ' Only empty fields are overwritten. A nation that is already set is never replaced.
        For Each Dada As DadesFormatades In _Items
            If String.IsNullOrEmpty(Dada.BeginNation) Then Dada.BeginNation = BeginNation
            If String.IsNullOrEmpty(Dada.EndNation) Then Dada.EndNation = EndNation
        Next


    End Sub
    ''' <summary>
    ''' Dades is walked in the order it was filled. Disks from the same day are grouped only when
    ''' they sit next to each other, and the day is compared against the group's first disk.
    ''' </summary>
    Private Sub pCompletarPlacesDeDiscsManualsSensePlace()

        ' Donat que en mode resum hem d'ignorar les hores de la data de discos de places
        ' manuals SENSE PLACE, 
        ' hem de completar els espais sense dades assignant el mateix pais
        ' del disc buit canviat amb el disc el propietari del qual coneix el pais

        ' ### ES PODIEN HAVER COMPLERAT ELS ESPAIS EN BUIT EN EL MOMENT DE 
        '       CREAR LES DADES. PERO AIXI APROFITEM EL PAIS BUIT QUE PUGUI EXISTIR
        If Dades Is Nothing Then Exit Sub
        If Dades.Count = 0 Then Exit Sub

        Try
            ' el array Dades es temporalment sense ordenar i 
            ' per tant ens cal ordenar les dades per poder tractar-ho

            Dim ItemsDelMateixDia As New List(Of DadesFormatades)

            Dim i As Integer

            For i = 0 To Dades.Count - 1
                Dim Dada As DadesFormatades
                ' Dades is an ArrayList, so this is an implicit cast. Every element must be a
                ' DadesFormatades.
                Dada = Dades(i)

                ' SI no hi ha nomes discos del mateix dia, guardem el disc anterior 
                ' del mateix dia i passem a tractar el mateix per discs posteriors de mateix dia
                If ItemsDelMateixDia.Count = 0 OrElse ItemsDelMateixDia(0).DateDisk.Date = Dada.DateDisk.Date Then
                    ItemsDelMateixDia.Add(Dada)

                Else
                    ' de moment nomes ens caldra el procediment si hi ha dos discos el mateix dia
                    ' en tot cas, no hi hauria de haver un tercer disc de places manuals 
                    ' que es tingues que extendre tb
                    pCompletarPlacesDeDiscsManualsSensePlaceBis(ItemsDelMateixDia)

                    ' The same list is cleared and reused for the next day. This is only safe
                    ' because the Bis routine keeps no reference to the list itself.
                    ItemsDelMateixDia.Clear()
                    ItemsDelMateixDia.Add(Dada)
                End If
            Next

            ' The last day's group never reaches the Else branch, so it is processed here.
            pCompletarPlacesDeDiscsManualsSensePlaceBis(ItemsDelMateixDia)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub PrintReport()

        Dim TimeNights As New DigitalTacho.Dictionary.NightTimeCollection
        Dim Listdisk As DigitalData.Reports.DiskCollection
        Dim GroupField As GroupField
        Dim Report As repResumenTiempos

        ' A report carrying the fleet name is used only for one specific fleet, not "all" or
        ' "none", and only when the application flag is set.
        If App.GetInstance.Report_Internal_Galrivio AndAlso m_Flota IsNot Nothing AndAlso Not m_Flota.IsTodas AndAlso Not m_Flota.IsNinguna AndAlso m_Flota.IsAlguna Then
            ' ### LEGACY 
            Report = New repResumenTiempos(m_Flota.Name)
        Else
            Report = New repResumenTiempos()
        End If

        ' This is True when the "count manual pauses" option is unchecked. In that case, rows with
        ' no tachograph data are dropped, and every pause column binds to the WithoutManual fields
        ' instead of the full pause fields.
        Dim MostrarColumnesIgnorantDiscosPlacasManualsSenseDadesParaTacografCorrectament As Boolean = Not (Options.Items(ItemCountPauseManual).CheckState = System.Windows.Forms.CheckState.Checked)

        If Options.Items(ItemPageBreak).CheckState = System.Windows.Forms.CheckState.Checked Then
            Report.GroupConductor.PageBreak = PageBreak.BeforeBand
        Else
            Report.GroupConductor.PageBreak = PageBreak.None
        End If

        'Si el check de la hora nocturn esta on carreguem la classe de horaris nocturns. i ens la descarregem
        If Options.Items(ItemNIght).CheckState = System.Windows.Forms.CheckState.Checked Then
            ' When the night option is off, TimeNights stays empty when it is passed to DoRead.
            carregaTimeNights(TimeNights)
            showNight(True, Report)
        Else
            showNight(False, Report)
        End If

        'mostrem el detall del conductor
        If Options.Items(ItemShowDetail).CheckState = System.Windows.Forms.CheckState.Checked Then
            Report.Detail.Visible = True
        Else
            Report.Detail.Visible = False
        End If

        'carreguem la llista de discos que fan falta
        Listdisk = DigitalData.Reports.DiskCollection.DoRead(myApp.User, _
                                            False, _
                                            m_DataInicial, _
                                            m_DataFinal, _
                                            m_Flota, _
                                            m_Conductor, _
                                            DigitalData.Dominio.Flota.TODAS, _
                                            -1, _
                                            TimeNights _
                                            )


        ' Only Nothing stops here. An empty collection continues on to an empty preview.
        If Listdisk Is Nothing Then
            MsgBox(My.Resources.ObratorLocal.msgNoData, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Dades is a form field shared by every print, so it must be emptied before refilling, or
        ' the previous run's rows would be added to the new report.
        Dades.Clear()
        Dim i As Integer
        For i = 0 To Listdisk.Count - 1
            Dim Dada As DadesFormatades
            Dada = GetDadesFormatades(Listdisk(i))
            ' A row survives if it has a plate or any positive day or night minutes.
            ' Pause-with-manual and CTD are not tested, so a disk whose only content is manual
            ' pause is dropped.
            If MostrarColumnesIgnorantDiscosPlacasManualsSenseDadesParaTacografCorrectament Then
                If Not String.IsNullOrEmpty(Dada.Matricula) _
                    OrElse Dada.TotalKms > 0 _
                    OrElse Dada.TotalMinutesAvailable > 0 _
                    OrElse Dada.TotalMinutesAvailableNight > 0 _
                    OrElse Dada.TotalMinutesDrive > 0 _
                    OrElse Dada.TotalMinutesDriveNight > 0 _
                    OrElse Dada.TotalMinutesPauseWithoutManual > 0 _
                    OrElse Dada.TotalMinutesPauseWithoutManualNight > 0 _
                    OrElse Dada.TotalMinutesWork > 0 _
                    OrElse Dada.TotalMinutesWorkNight > 0 Then

                    Dades.Add(Dada)
                End If
            Else
                ' si no hem activat l'opció de no gestionar els discos de places
                ' manuals SENSE dades en el tacografo, els mostrem sempre
                Dades.Add(Dada)
            End If
        Next

        ' Per tema consistencia en les agrupacions per hores, 
        ' en Tacografo els discos de tipus placesmanuals no contenen dades de IPs, PF, nom Conductor o codi extern
        ' per tant en mode resum hem de fer una conjectura complicada
        ' Hem de tenir en compte que hi pot haver mes d'un disc de places manuals seguits
        pCompletarPlacesDeDiscsManualsSensePlace()


        ' Every total below is a Sum over a single field of Dades, so the day and night columns
        ' add up separately.
        Report.DataSource = Dades
        Report.TotalDrive.DataBindings.Add("Text", Dades, "TotalMinutesDrive")
        Report.TotalDrive.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        If MostrarColumnesIgnorantDiscosPlacasManualsSenseDadesParaTacografCorrectament Then
            Report.TotalPause.DataBindings.Add("Text", Dades, "TotalMinutesPauseWithoutManual")

        Else
            Report.TotalPause.DataBindings.Add("Text", Dades, "TotalMinutesPause")
        End If
        Report.TotalPause.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        Report.TotalWork.DataBindings.Add("Text", Dades, "TotalMinutesWork")
        Report.TotalWork.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        Report.TotalAvailable.DataBindings.Add("Text", Dades, "TotalMinutesAvailable")
        Report.TotalAvailable.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        Report.TotalCTD.DataBindings.Add("Text", Dades, "TotalMinutesCTD")
        Report.TotalCTD.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        Report.TotalDriveNight.DataBindings.Add("Text", Dades, "TotalMinutesDriveNight")
        Report.TotalDriveNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        If MostrarColumnesIgnorantDiscosPlacasManualsSenseDadesParaTacografCorrectament Then
            Report.TotalPauseNight.DataBindings.Add("Text", Dades, "TotalMinutesPauseWithoutManualNight")
        Else
            Report.TotalPauseNight.DataBindings.Add("Text", Dades, "TotalMinutesPauseNight")

        End If
        Report.TotalPauseNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        Report.TotalWorkNight.DataBindings.Add("Text", Dades, "TotalMinutesWorkNight")
        Report.TotalWorkNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        Report.TotalAvailableNight.DataBindings.Add("Text", Dades, "TotalMinutesAvailableNight")
        Report.TotalAvailableNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        Report.TotalCTDNight.DataBindings.Add("Text", Dades, "TotalMinutesCTDNight")
        Report.TotalCTDNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        Report.lblTotalKms.DataBindings.Add("Text", Dades, "TotalKms")
        Report.lblTotalKms.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        Report.lblWeekKms.DataBindings.Add("Text", Dades, "TotalKms")
        Report.lblWeekKms.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
        ' "n0" adds group separators and drops decimals, so 12345 prints as "12,345" under an
        ' English culture.
        Report.lblWeekKms.Summary.FormatString = "{0:n0}"

        Report.XOFKms.DataBindings.Add("Text", Dades, "TotalKms")
        Report.XOFKms.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
        Report.XOFKms.Summary.FormatString = "{0:n0}"

        Report.WeekDrive.DataBindings.Add("Text", Dades, "TotalMinutesDrive")
        Report.WeekDrive.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        If MostrarColumnesIgnorantDiscosPlacasManualsSenseDadesParaTacografCorrectament Then
            Report.WeekPause.DataBindings.Add("Text", Dades, "TotalMinutesPauseWithoutManual")
        Else
            Report.WeekPause.DataBindings.Add("Text", Dades, "TotalMinutesPause")
        End If
        Report.WeekPause.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        Report.WeekWork.DataBindings.Add("Text", Dades, "TotalMinutesWork")
        Report.WeekWork.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum


        Report.WeekAvailable.DataBindings.Add("Text", Dades, "TotalMinutesAvailable")
        Report.WeekAvailable.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        Report.WeekCTD.DataBindings.Add("Text", Dades, "TotalMinutesCTD")
        Report.WeekCTD.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        Report.WeekDriveNight.DataBindings.Add("Text", Dades, "TotalMinutesDriveNight")
        Report.WeekDriveNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        If MostrarColumnesIgnorantDiscosPlacasManualsSenseDadesParaTacografCorrectament Then
            Report.WeekPauseNight.DataBindings.Add("Text", Dades, "TotalMinutesPauseWithoutManualNight")
        Else
            Report.WeekPauseNight.DataBindings.Add("Text", Dades, "TotalMinutesPauseNight")
        End If
        Report.WeekPauseNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        Report.WeekWorkNight.DataBindings.Add("Text", Dades, "TotalMinutesWorkNight")
        Report.WeekWorkNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        Report.WeekAvailableNight.DataBindings.Add("Text", Dades, "TotalMinutesAvailableNight")
        Report.WeekAvailableNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        Report.WeekCTDNight.DataBindings.Add("Text", Dades, "TotalMinutesCTDNight")
        Report.WeekCTDNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        Report.XOFDrive.DataBindings.Add("Text", Dades, "TotalMinutesDrive")
        Report.XOFDrive.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        If MostrarColumnesIgnorantDiscosPlacasManualsSenseDadesParaTacografCorrectament Then
            Report.XOFPause.DataBindings.Add("Text", Dades, "TotalMinutesPauseWithoutManual")
        Else
            Report.XOFPause.DataBindings.Add("Text", Dades, "TotalMinutesPause")
        End If
        Report.XOFPause.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        Report.XOFWork.DataBindings.Add("Text", Dades, "TotalMinutesWork")
        Report.XOFWork.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        Report.XOFAvailable.DataBindings.Add("Text", Dades, "TotalMinutesAvailable")
        Report.XOFAvailable.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        Report.XOFCTD.DataBindings.Add("Text", Dades, "TotalMinutesCTD")
        Report.XOFCTD.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum


        Report.XOFDriveNight.DataBindings.Add("Text", Dades, "TotalMinutesDriveNight")
        Report.XOFDriveNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
        If MostrarColumnesIgnorantDiscosPlacasManualsSenseDadesParaTacografCorrectament Then
            Report.XOFPauseNight.DataBindings.Add("Text", Dades, "TotalMinutesPauseWithoutManualNight")
        Else
            Report.XOFPauseNight.DataBindings.Add("Text", Dades, "TotalMinutesPauseNight")
        End If
        Report.XOFPauseNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        Report.XOFWorkNight.DataBindings.Add("Text", Dades, "TotalMinutesWorkNight")
        Report.XOFWorkNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        Report.XOFAvailableNight.DataBindings.Add("Text", Dades, "TotalMinutesAvailableNight")
        Report.XOFAvailableNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        Report.XOFCTDNight.DataBindings.Add("Text", Dades, "TotalMinutesCTDNight")
        Report.XOFCTDNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        ' Min over BeginSeconds and Max over EndSeconds give the earliest start and the latest end
        ' within each summary scope.
        Report.lblBeginTime.DataBindings.Add("Text", Dades, "BeginSeconds")
        Report.lblBeginTime.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Min

        Report.lblEndTime.DataBindings.Add("Text", Dades, "EndSeconds")
        Report.lblEndTime.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Max

        Report.lblPaisIni.DataBindings.Add("Text", Dades, "BeginNation")
        Report.lblPaisFi.DataBindings.Add("Text", Dades, "EndNation")

        Report.lblPaisIniDetail.DataBindings.Add("Text", Dades, "BeginNation")
        Report.lblPaisFiDetail.DataBindings.Add("Text", Dades, "EndNation")

        Report.dBeginTime.DataBindings.Add("Text", Dades, "BeginTime")
        Report.dEndTime.DataBindings.Add("Text", Dades, "EndTime")

        Report.dTotalKms.DataBindings.Add("Text", Dades, "TotalKms")
        Report.dTotalDrive.DataBindings.Add("Text", Dades, "TotalTempsDrive")
        Report.dTotalWork.DataBindings.Add("Text", Dades, "TotalTempsWork")
        Report.dTotalAvailable.DataBindings.Add("Text", Dades, "TotalTempsAvailable")

        If MostrarColumnesIgnorantDiscosPlacasManualsSenseDadesParaTacografCorrectament Then
            Report.dTotalPause.DataBindings.Add("Text", Dades, "TotalTempsPauseWithoutManual")
        Else
            Report.dTotalPause.DataBindings.Add("Text", Dades, "TotalTempsPause")
        End If
        Report.dTotalCTD.DataBindings.Add("Text", Dades, "TotalTempsCTD")

        Report.dTotalDriveNight.DataBindings.Add("Text", Dades, "TotalTempsDriveNight")
        Report.dTotalWorkNight.DataBindings.Add("Text", Dades, "TotalTempsWorkNight")
        Report.dTotalAvailableNight.DataBindings.Add("Text", Dades, "TotalTempsAvailableNight")

        If MostrarColumnesIgnorantDiscosPlacasManualsSenseDadesParaTacografCorrectament Then
            Report.dTotalPauseNight.DataBindings.Add("Text", Dades, "TotalTempsPauseWithoutManualNight")
        Else
            Report.dTotalPauseNight.DataBindings.Add("Text", Dades, "TotalTempsPauseNight")
        End If
        Report.dTotalCTDNight.DataBindings.Add("Text", Dades, "TotalTempsCTDNight")
        Report.lblConductor.DataBindings.Add("Text", Dades, "VisualNameXOFAndExternalCode")


        Report.lblCountryXof.DataBindings.Add("Text", Dades, "CountryXof")
        Report.lblCardNumber.DataBindings.Add("Text", Dades, "CardNumber")
        ' The date range is appended to the title text. This happens once per print because a new
        ' report is created on every call.
        Report.lblTitulo.Text &= " [" & m_DataInicial.Date.ToString("d") & " - " & m_DataFinal.Date.ToString("d") & "]"

        Report.lblData.DataBindings.Add("Text", Dades, "DateDisk", " {0:ddd, dd/MM/yy}")

        Report.lblMonth.DataBindings.Add("Text", Dades, "VisualMonth")
        Report.lblSetmana.DataBindings.Add("Text", Dades, "Week")
        Report.dIsSimulateEndDate.DataBindings.Add("Text", Dades, "IsSimulateEndDate")
        Report.dIsSimulateKmsBegin.DataBindings.Add("Text", Dades, "IsSimulateKmsBegin")
        Report.dIsSimulateKmsEnd.DataBindings.Add("Text", Dades, "IsSimulateKmsEnd")
        Report.dIdDisk.DataBindings.Add("Text", Dades, "IdDisk")

        GroupField = New GroupField
        ' The designer's group fields are removed first, so the report groups only by the single
        ' key chosen below.
        Report.GroupHeader.GroupFields.Clear()


        Select Case CStr(Agrupar.EditValue)
            ' Option Compare Text makes these string cases match regardless of letter case.
            Case "Sem"
                GroupField.FieldName = "Week"
                Report.lblMonth.Visible = False
                Report.lblSetmana.Visible = True
                Report.txtSetmana.Visible = True
            Case "Mes"
                GroupField.FieldName = "Month"
                Report.lblMonth.Visible = True
                Report.lblSetmana.Visible = False
                Report.txtSetmana.Visible = False
        End Select

        ' An ascending string sort gives chronological groups only because Week and Month are
        ' zero-padded.
        GroupField.SortOrder = XRColumnSortOrder.Ascending
        Report.GroupHeader.GroupFields.Add(GroupField)

        'mostrem el ReportFooter
        Report.ReportFooter.Visible = True


        Report.ShowPreviewRibbon()

    End Sub

    Private Function GetDadesFormatades(ByVal myDisk As Disk) As DadesFormatades

        Dim Dada As New DadesFormatades
        Dim Semana As String
        Dim Month As String
        Dim VisualMonth As String
        Dim Ano As String

        ' Week and Month are the group keys, built as year, a dash, then a two-digit number. The
        ' zero padding lets the string sort follow the calendar, so "-09" comes before "-10". The
        ' week number depends on the first-day and first-week settings, and the week's year is the
        ' year that week belongs to, which in early January can be the year before.
        Semana = Format(DatePart(DateInterval.WeekOfYear, myDisk.DateDisk, My.Settings.FirsDayofWeek, My.Settings.FirsWeekofYear), "00")
        Month = Format(DatePart(DateInterval.Month, myDisk.DateDisk), "00")
        ' Month is used for grouping and sorting. VisualMonth is only the label, in the culture's
        ' year-month pattern.
        VisualMonth = Format(myDisk.DateDisk, "y")
        Ano = DatePart(DateInterval.Year, myDisk.DateDisk)
        Dada.Week = If(CInt(Month) = 1 AndAlso CInt(Semana) >= 52, CStr(CInt(Ano) - 1), Ano) & "-" & Semana
        Dada.Month = Ano & "-" & Month
        Dada.VisualMonth = VisualMonth
        Dada.Matricula = myDisk.VisualMatricula
        Dada.CardNumber = myDisk.VisualCardNumberXOF
        Dada.DateDisk = myDisk.DateDisk
        Dada.VisualNameXof = myDisk.VisualNameXOF
        Dada.ExternalCodeD = myDisk.ExternalCodeD
        Dada.IdDisk = myDisk.Id

        Dada.BeginNation = DigitalTacho.Util.GetVisualNation(myDisk.BeginNation, myDisk.BeginRegion)
        Dada.EndNation = DigitalTacho.Util.GetVisualNation(myDisk.EndNation, myDisk.EndRegion)

        Dim pEndSeconds As Integer
        pEndSeconds = myDisk.EndSeconds

        Dada.BeginTime = DigitalTacho.Util.GethhmmFromSeconds(myDisk.BeginSeconds)
        ' 86399 is 24 × 3600 − 1, the last second of the day. A disk ending there is shown as
        ' "24:00" so it reads as a full day instead of one minute short.
        Dada.EndTime = IIf(pEndSeconds = 86399, "24:00", DigitalTacho.Util.GethhmmFromSeconds(myDisk.EndSeconds))

        Dada.BeginSeconds = myDisk.BeginSeconds
        Dada.EndSeconds = myDisk.EndSeconds

        Dada.TotalKms = myDisk.TotalKmsDriver


        Dada.IsSimulateEndDate = myDisk.IsSimulateEndDate
        Dada.IsSimulateKmsBegin = myDisk.IsSimulateKmsBegin
        Dada.IsSimulateKmsend = myDisk.IsSimulateKmsEnd


        ' ### DE MOMENT NO CANVIEM EL MODUL XOF PERQUE HI HA ALTRES PARTS AFECTADES
        ' i el reporte es el que gestiona
        Dada.TotalMinutesDrive = RemoveNegative(myDisk.TotalMinutesDrive - myDisk.TotalMinutesDriveNight)
        ' Each day figure is the disk total minus its night part, so day and night columns never
        ' overlap. For example, 600 minutes of driving with 120 at night gives 480 day minutes.
        Dada.TotalMinutesPause = RemoveNegative(myDisk.TotalMinutesPause - myDisk.TotalMinutesPauseNight)
        Dada.TotalMinutesPauseWithoutManual = RemoveNegative(myDisk.TotalMinutesPauseWithoutManual - myDisk.TotalMinutesPauseWithoutManualNight)
        ' RemoveNegative lets values of -2 and below through. This line still floors the
        ' pause-without-manual day total at zero, which the other day totals do not get.
        If Dada.TotalMinutesPauseWithoutManual < 0 Then Dada.TotalMinutesPauseWithoutManual = 0
        Dada.TotalMinutesWork = RemoveNegative(myDisk.TotalMinutesWork - myDisk.TotalMinutesWorkNight)
        Dada.TotalMinutesAvailable = RemoveNegative(myDisk.TotalMinutesAvailable - myDisk.TotalMinutesAvailableNight)

        ' CTD counts drive, work and availability and leaves pause out. It is built from the day
        ' values already computed above, so those lines must run first. Example: 480 + 60 + 30 =
        ' 570.
        Dada.TotalMinutesCTD = RemoveNegative(Dada.TotalMinutesDrive + Dada.TotalMinutesWork + Dada.TotalMinutesAvailable)

        Dada.TotalMinutesDriveNight = myDisk.TotalMinutesDriveNight
        Dada.TotalMinutesPauseNight = myDisk.TotalMinutesPauseNight
        Dada.TotalMinutesPauseManualNight = myDisk.TotalMinutesPauseManualNight
        Dada.TotalMinutesPauseWithoutManualNight = myDisk.TotalMinutesPauseWithoutManualNight

        Dada.TotalMinutesWorkNight = myDisk.TotalMinutesWorkNight
        Dada.TotalMinutesAvailableNight = myDisk.TotalMinutesAvailableNight

        ' The night CTD is the same sum over the night fields, with no RemoveNegative applied.
        Dada.TotalMinutesCTDNight = Dada.TotalMinutesDriveNight + Dada.TotalMinutesWorkNight + Dada.TotalMinutesAvailableNight
        Dada.TotalTempsDrive = Common.Format_hhmm(Dada.TotalMinutesDrive)
        Dada.TotalTempsPause = Common.Format_hhmm(Dada.TotalMinutesPause)
        Dada.TotalTempsPauseWithoutManual = Common.Format_hhmm(Dada.TotalMinutesPauseWithoutManual)
        Dada.TotalTempsWork = Common.Format_hhmm(Dada.TotalMinutesWork)
        Dada.TotalTempsAvailable = Common.Format_hhmm(Dada.TotalMinutesAvailable)
        Dada.TotalTempsCTD = Common.Format_hhmm(Dada.TotalMinutesCTD)

        Dada.TotalTempsDriveNight = Common.Format_hhmm(Dada.TotalMinutesDriveNight)

        Dada.TotalTempsPauseNight = Common.Format_hhmm(Dada.TotalMinutesPauseNight)
        Dada.TotalTempsPauseManualNight = Common.Format_hhmm(Dada.TotalMinutesPauseManualNight)
        Dada.TotalTempsPauseWithoutManualNight = Common.Format_hhmm(Dada.TotalMinutesPauseWithoutManualNight)

        Dada.TotalTempsWorkNight = Common.Format_hhmm(Dada.TotalMinutesWorkNight)
        Dada.TotalTempsAvailableNight = Common.Format_hhmm(Dada.TotalMinutesAvailableNight)
        Dada.TotalTempsCTDNight = Common.Format_hhmm(Dada.TotalMinutesCTDNight)

        Dada.CountryXof = Pais.GetNameCountryNum(myDisk.CountryCodeXOF)

        Return Dada

    End Function

    ''' <summary>
    ''' Only a value of exactly -1 becomes 0, because the test is "below 0 and above -2". Other
    ''' negatives pass through unchanged: -1 gives 0, but -5 stays -5.
    ''' </summary>
    Private Function RemoveNegative(ByVal minuts As Integer) As Integer
        ' el test de si el temps d'un disc esta fet amb l'ofuscació del TL exporta l'xml.
        ' de moment posem a zero per no tenir valors negatius
        If minuts < 0 AndAlso minuts > -2 Then
            RemoveNegative = 0
        Else
            RemoveNegative = minuts
        End If
    End Function

    ''' <summary>
    ''' This only hides the night panels. The night fields are still bound and summed.
    ''' </summary>
    Private Sub showNight(ByVal show As Boolean, ByRef report As repResumenTiempos)
        report.PanNightTit.Visible = show
        report.panNight.Visible = show
        report.panWeekNightTot.Visible = show
        report.panTotNightTot.Visible = show
    End Sub

    ''' <summary>
    ''' Typing an external code disables the driver and fleet filters and puts both back on their
    ''' first entry. Clearing the code enables them again.
    ''' </summary>
    Private Sub iExternalCodeD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles iExternalCodeD.EditValueChanged
        iConductor.Enabled = String.IsNullOrEmpty(Me.iExternalCodeD.Text)
        iFlota.Enabled = iConductor.Enabled
        If Not iConductor.Enabled Then
            ' Changing the index raises iConductor_SelectedIndexChanged, which re-enables this
            ' text box. Resetting iFlota also triggers a refill of the driver list.
            iConductor.SelectedIndex = 0
            iFlota.SelectedIndex = 0
        End If

    End Sub
    ''' <summary>
    ''' The external code can be entered only while the driver combo is on its first entry.
    ''' </summary>
    Private Sub iConductor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iConductor.SelectedIndexChanged
        iExternalCodeD.Enabled = iConductor.SelectedIndex = 0
    End Sub
End Class
