' Wraps one row of a file-listing query as a read-only report item, with display strings for
' grids. The row constructor copies each column into private fields once, picking the description
' source by device type. After that, only the two FTP status properties can change. The shared
' Parse functions turn those statuses into localized text and back. ParseToDataFile copies the
' current state into a Dictionary.DataFile.
Imports DigitalTacho
Imports System.Data


Namespace Reports
    Public Class DTFile
        ''' <summary>
        ''' Defaults of -1 and Constants.DateNull are what a field holds until the row constructor
        ''' assigns it; the Date fields use DateNull as the "no date" marker that the _Display
        ''' properties test for.
        ''' </summary>
        Private m_Id As Integer = -1
        Private m_IdORG As Integer = -1
        Private m_UpLoadUserId As Integer = -1
        Private m_TransferFileDate As Date = Constants.DateNull
        Private m_FileName As String = String.Empty
        Private m_InfoFromDate As Date = Constants.DateNull
        Private m_InfoToDate As Date = Constants.DateNull
        Private m_UploadDate As Date = Constants.DateNull
        ''' <summary>
        ''' Device type read from the row; the constructor uses it to choose whether Description
        ''' comes from the driver name columns or the plate column.
        ''' </summary>
        Private m_TypeDV As DigitalTacho.Dictionary.eTypeDV = DigitalTacho.Dictionary.eTypeDV.Undefined
        Private m_IdXofVeh As Integer = -1
        ''' <summary>
        ''' Holds either the formatted driver name (card files) or the Matricula text (every other
        ''' device type), built once in the constructor.
        ''' </summary>
        Private m_Description As String = String.Empty

        Private m_NameUSU As String = String.Empty
        Private m_NameORG As String = String.Empty

        Private m_DateSendFTP As Date = Constants.DateNull
        Private m_StatusFTP As Dictionary.eStatusFTP = Dictionary.eStatusFTP.NoEnviat

        Private m_DateSendFTPRemote As Date = Constants.DateNull
        Private m_StatusFTPRemote As Dictionary.eStatusFTPProfessionalToServerRemotas = Dictionary.eStatusFTPProfessionalToServerRemotas.NoEnviat

        Private m_FlotaName As String = String.Empty
        ''' <summary>
        ''' Company lock result carried with the file; VisualFileName turns three of its values into
        ''' a status suffix.
        ''' </summary>
        Private m_StatusCompanyLock As ImportFileTGD.eErrorText = ImportFileTGD.eErrorText.UNDEFINED

        ''' <summary>
        ''' Starts at 0 and is not set by the row constructor; Friend so code elsewhere in the same
        ''' assembly can assign it.
        ''' </summary>
        Friend PageNumber As Integer = 0

        ''' <summary>
        ''' Being private, outside code cannot create an empty instance; the DataRow constructor is
        ''' the only way in from outside, and it is Friend, so only this assembly can build one.
        ''' </summary>
        Private Sub New()

        End Sub

        ''' <summary>
        ''' Every column named here is read through Dictionary.fd, so the row must come from a query
        ''' that returns all of them, including the driver, plate, FTP, fleet and lock columns.
        ''' </summary>
        Friend Sub New(oDataRow As DataRow, userInfo As UserInfo)
            m_Id = Dictionary.fd.GetInt32(oDataRow, "Id")
            m_IdORG = Dictionary.fd.GetInt32(oDataRow, "IdORG")
            m_UpLoadUserId = Dictionary.fd.GetInt32(oDataRow, "UpLoadUserId")
            m_TransferFileDate = Dictionary.fd.GetDate(oDataRow, "TransferFileDate")
            m_FileName = Dictionary.fd.GetString(oDataRow, "FileName")
            m_InfoFromDate = Dictionary.fd.GetDate(oDataRow, "InfoFromDate")
            m_InfoToDate = Dictionary.fd.GetDate(oDataRow, "InfoToDate")
            m_UploadDate = Dictionary.fd.GetDate(oDataRow, "UploadDate")

            'Datos dispositivo
            m_TypeDV = Dictionary.fd.GetTypeDV(oDataRow, "TypeDV")
            m_IdXofVeh = Dictionary.fd.GetInt32(oDataRow, "IdXofVeh")
            ' Card-driver rows get a name built by GetVisualLargeName from Surname and FirstNames;
            ' every other type falls to the Else branch and shows Matricula.
            If m_TypeDV = DigitalTacho.Dictionary.eTypeDV.CardDriver Then
                Dim Surname As String = Dictionary.fd.GetString(oDataRow, "Surname")
                Dim FirstNames As String = Dictionary.fd.GetString(oDataRow, "FirstNames")
                m_Description = DigitalTacho.Util.GetVisualLargeName(Surname, FirstNames)
            Else
                Dim CountryCode As Byte = Dictionary.fd.GetByte(oDataRow, "CountryCode")
                Dim Matricula As String = Dictionary.fd.GetString(oDataRow, "Matricula")
                m_Description = Matricula
            End If
            ' NameORG is not read here, so it keeps its String.Empty default.
            m_NameUSU = Dictionary.fd.GetString(oDataRow, "NameUSU")

            'Datos de Envios FTP
            m_DateSendFTP = Dictionary.fd.GetDate(oDataRow, "DateSendFTP")
            ' These status values seed the only two mutable properties; later changes through
            ' their setters are what ParseToDataFile copies out.
            m_StatusFTP = Dictionary.fd.GetStatusFTP(oDataRow, "StatusFTP")

            'Datos de Envios FTP REMOTES
            m_DateSendFTPRemote = Dictionary.fd.GetDate(oDataRow, "DateSendFTPRemote")
            m_StatusFTPRemote = Dictionary.fd.GetStatusFTPRemote(oDataRow, "StatusFTPRemote")

            'Datos de Flota
            m_FlotaName = Dictionary.fd.GetString(oDataRow, "FlotaName")

            'Datos de Company Lock
            m_StatusCompanyLock = Dictionary.fd.GetStatusCompanyLock(oDataRow, "StatusCompanyLock")
        End Sub

        Public ReadOnly Property Id() As Integer
            Get
                Return m_Id
            End Get
        End Property

        Public ReadOnly Property IdORG() As Integer
            Get
                Return m_IdORG
            End Get
        End Property

        Public ReadOnly Property UpLoadUserId() As Integer
            Get
                Return m_UpLoadUserId
            End Get
        End Property

        Public ReadOnly Property TransferFileDate() As Date
            Get
                Return m_TransferFileDate
            End Get
        End Property

        Public ReadOnly Property FileName() As String
            Get
                Return m_FileName
            End Get
        End Property
        ''' <summary>
        ''' Adds two spaces and a localized lock label for NoneCompanyLock, UnlockedCompanyLock and
        ''' ManyCompanyLock; any other lock value, including UNDEFINED, leaves Status empty, so the
        ''' bare FileName comes back.
        ''' </summary>
        Public ReadOnly Property VisualFileName() As String
            Get
                Dim Status As String = String.Empty
                Select Case StatusCompanyLock
                    Case ImportFileTGD.eErrorText.NoneCompanyLock
                        Status = "  " + My.Resources.Reports.SinBloqueo
                    Case ImportFileTGD.eErrorText.UnlockedCompanyLock
                        Status = "  " + My.Resources.Reports.Desbloqueado
                    Case ImportFileTGD.eErrorText.ManyCompanyLock
                        Status = "  " + My.Resources.Reports.BloqIncoherente
                End Select
                ' Example: FileName "A.ddd" with UnlockedCompanyLock gives "A.ddd", two spaces,
                ' then the Desbloqueado text.
                Return String.Format("{0}{1}", FileName, Status)
            End Get
        End Property
        Public ReadOnly Property InfoFromDate() As Date
            Get
                Return m_InfoFromDate
            End Get
        End Property

        Public ReadOnly Property InfoToDate() As Date
            Get
                Return m_InfoToDate
            End Get
        End Property

        Public ReadOnly Property UploadDate() As Date
            Get
                Return m_UploadDate
            End Get
        End Property

        Public ReadOnly Property TypeDV() As DigitalTacho.Dictionary.eTypeDV
            Get
                Return m_TypeDV
            End Get
        End Property

        Public ReadOnly Property IdXofVeh() As Integer
            Get
                Return m_IdXofVeh
            End Get
        End Property

        Public ReadOnly Property Description() As String
            Get
                Return m_Description
            End Get
        End Property

        Public ReadOnly Property NameUSU() As String
            Get
                Return m_NameUSU
            End Get
        End Property

        Public ReadOnly Property NameORG() As String
            Get
                Return m_NameORG
            End Get
        End Property

        Public ReadOnly Property DateSendFTP() As Date
            Get
                Return m_DateSendFTP
            End Get
        End Property
        Public ReadOnly Property DateSendFTPRemote() As Date
            Get
                Return m_DateSendFTPRemote
            End Get
        End Property

        ''' <summary>
        ''' A date equal to DateNull shows as an empty string rather than the sentinel itself.
        ''' </summary>
        Public ReadOnly Property DateSendFTP_Display() As String
            Get
                If m_DateSendFTP = Constants.DateNull Then Return String.Empty
                ' In a .NET custom format the "/" is replaced by the current culture's date
                ' separator, and dd and MM pad to two digits, so day 5 of month 3 shows as 05 and
                ' 03 joined by that separator.
                Return String.Format("{0:dd/MM/yyyy}", m_DateSendFTP)
            End Get
        End Property
        Public ReadOnly Property DateSendFTPRemote_Display() As String
            Get
                ' Same rule as DateSendFTP_Display, applied to the remote send date.
                If m_DateSendFTPRemote = Constants.DateNull Then Return String.Empty
                Return String.Format("{0:dd/MM/yyyy}", m_DateSendFTPRemote)
            End Get
        End Property

        ''' <summary>
        ''' StatusFTP and StatusFTPRemote are the only settable members; a value set here is what
        ''' ParseToDataFile copies.
        ''' </summary>
        Public Property StatusFTP() As Dictionary.eStatusFTP
            Get
                Return m_StatusFTP
            End Get
            Set(ByVal value As Dictionary.eStatusFTP)
                m_StatusFTP = value
            End Set
        End Property
        Public Property StatusFTPRemote() As Dictionary.eStatusFTPProfessionalToServerRemotas
            Get
                Return m_StatusFTPRemote
            End Get
            Set(ByVal value As Dictionary.eStatusFTPProfessionalToServerRemotas)
                m_StatusFTPRemote = value
            End Set
        End Property
        Public ReadOnly Property StatusCompanyLock() As ImportFileTGD.eErrorText
            Get
                Return m_StatusCompanyLock
            End Get
        End Property

        Public ReadOnly Property FlotaName() As String
            Get
                Return m_FlotaName
            End Get
        End Property

        ''' <summary>
        ''' Maps each known status to its localized label, and any value outside the four listed
        ''' cases to the Indefinido text. Unlike StatusFTP_Display, NoEnviat gets a visible label
        ''' here.
        ''' </summary>
        Public Shared Function ParseStatusFTPtoString(_StatusFTP As Dictionary.eStatusFTP) As String
            Select Case _StatusFTP
                Case Dictionary.eStatusFTP.CuaEnviament
                    Return My.Resources.Reports.EnCola
                Case Dictionary.eStatusFTP.Enviat
                    Return My.Resources.Reports.Enviado
                Case Dictionary.eStatusFTP.ErrorEnviament
                    Return My.Resources.Reports.ErrorText
                Case Dictionary.eStatusFTP.NoEnviat
                    Return My.Resources.Reports.NoEnviado
                Case Else
                    Return My.Resources.Reports.Indefinido
            End Select
        End Function

        ''' <summary>
        ''' Same mapping as ParseStatusFTPtoString, plus the remote-download origin state; unlisted
        ''' values give Indefinido.
        ''' </summary>
        Public Shared Function ParseStatusFTPRemotetoString(_StatusFTPRemote As Dictionary.eStatusFTPProfessionalToServerRemotas) As String
            Select Case _StatusFTPRemote
                Case Dictionary.eStatusFTPProfessionalToServerRemotas.CuaEnviament
                    Return My.Resources.Reports.EnCola
                Case Dictionary.eStatusFTPProfessionalToServerRemotas.Enviat
                    Return My.Resources.Reports.Enviado
                Case Dictionary.eStatusFTPProfessionalToServerRemotas.ErrorEnviament
                    Return My.Resources.Reports.ErrorText
                Case Dictionary.eStatusFTPProfessionalToServerRemotas.NoEnviat
                    Return My.Resources.Reports.NoEnviado
                Case Dictionary.eStatusFTPProfessionalToServerRemotas.OrigenDescarregaRemota
                    Return My.Resources.Reports.DescargaRemota
                Case Else
                    Return My.Resources.Reports.Indefinido
            End Select
        End Function

        ''' <summary>
        ''' Grid-cell text. NoEnviat and any unlisted value both return empty, so unsent rows show a
        ''' blank cell instead of the NoEnviado label.
        ''' </summary>
        Public ReadOnly Property StatusFTP_Display() As String
            Get
                Select Case m_StatusFTP
                    Case Dictionary.eStatusFTP.CuaEnviament
                        Return My.Resources.Reports.EnCola
                    Case Dictionary.eStatusFTP.Enviat
                        Return My.Resources.Reports.Enviado
                    Case Dictionary.eStatusFTP.ErrorEnviament
                        Return My.Resources.Reports.ErrorText
                    Case Dictionary.eStatusFTP.NoEnviat
                        Return String.Empty
                    Case Else
                        Return String.Empty
                End Select
            End Get
        End Property

        ''' <summary>
        ''' Like StatusFTP_Display, but also labels the remote-download origin; NoEnviat and
        ''' unlisted values show blank.
        ''' </summary>
        Public ReadOnly Property StatusFTPRemote_Display() As String
            Get
                Select Case m_StatusFTPRemote
                    Case Dictionary.eStatusFTPProfessionalToServerRemotas.CuaEnviament
                        Return My.Resources.Reports.EnCola
                    Case Dictionary.eStatusFTPProfessionalToServerRemotas.Enviat
                        Return My.Resources.Reports.Enviado
                    Case Dictionary.eStatusFTPProfessionalToServerRemotas.ErrorEnviament
                        Return My.Resources.Reports.ErrorText
                    Case Dictionary.eStatusFTPProfessionalToServerRemotas.OrigenDescarregaRemota
                        Return My.Resources.Reports.DescargaRemota
                    Case Dictionary.eStatusFTPProfessionalToServerRemotas.NoEnviat
                        Return String.Empty
                    Case Else
                        Return String.Empty
                End Select
            End Get
        End Property

        ''' <summary>
        ''' Inverse of ParseStatusFTPtoString for the three sent states. Each case accepts the text
        ''' from the resource class's own Culture setting and also the text for the thread's current
        ''' UI culture, which are the same unless that Culture is set. Any other input falls to
        ''' NoEnviat, including the NoEnviado and Indefinido labels and the empty text from
        ''' StatusFTP_Display. If two labels were identical, the earlier case would win.
        ''' </summary>
        Public Shared Function ParseToStatusFTP(value As String) As Dictionary.eStatusFTP
            Select Case value
                Case My.Resources.Reports.EnCola, My.Resources.Reports.ResourceManager.GetString("EnCola")
                    Return Dictionary.eStatusFTP.CuaEnviament
                Case My.Resources.Reports.Enviado, My.Resources.Reports.ResourceManager.GetString("Enviado")
                    Return Dictionary.eStatusFTP.Enviat
                Case My.Resources.Reports.ErrorText, My.Resources.Reports.ResourceManager.GetString("ErrorText")
                    Return Dictionary.eStatusFTP.ErrorEnviament
                Case Else
                    Return Dictionary.eStatusFTP.NoEnviat
            End Select
        End Function
        ''' <summary>
        ''' Remote counterpart of ParseToStatusFTP, with DescargaRemota added. Round-tripping a
        ''' label from ParseStatusFTPRemotetoString gives back the same state for the four
        ''' non-default states; everything else becomes NoEnviat.
        ''' </summary>
        Public Shared Function ParseToStatusFTPRemote(value As String) As Dictionary.eStatusFTPProfessionalToServerRemotas
            Select Case value
                Case My.Resources.Reports.EnCola, My.Resources.Reports.ResourceManager.GetString("EnCola")
                    Return Dictionary.eStatusFTPProfessionalToServerRemotas.CuaEnviament
                Case My.Resources.Reports.Enviado, My.Resources.Reports.ResourceManager.GetString("Enviado")
                    Return Dictionary.eStatusFTPProfessionalToServerRemotas.Enviat
                Case My.Resources.Reports.ErrorText, My.Resources.Reports.ResourceManager.GetString("ErrorText")
                    Return Dictionary.eStatusFTPProfessionalToServerRemotas.ErrorEnviament
                Case My.Resources.Reports.DescargaRemota, My.Resources.Reports.ResourceManager.GetString("DescargaRemota")
                    Return Dictionary.eStatusFTPProfessionalToServerRemotas.OrigenDescarregaRemota
                Case Else
                    Return Dictionary.eStatusFTPProfessionalToServerRemotas.NoEnviat
            End Select
        End Function

        ''' <summary>
        ''' Builds a fresh DataFile by copying fields one by one, so the result shows the current
        ''' values, including any status set after construction.
        ''' </summary>
        Public Function ParseToDataFile() As Dictionary.DataFile
            Dim oDataFile As New Dictionary.DataFile
            oDataFile.m_DateSendFTP = Me.m_DateSendFTP
            oDataFile.m_DateSendFTPRemote = Me.m_DateSendFTPRemote
            oDataFile.m_FileName = Me.m_FileName
            oDataFile.m_Id = Me.m_Id
            oDataFile.m_IdORG = Me.m_IdORG
            oDataFile.m_IdXofVeh = Me.m_IdXofVeh
            oDataFile.m_InfoFromDate = Me.m_InfoFromDate
            oDataFile.m_InfoToDate = Me.m_InfoToDate
            oDataFile.m_StatusFTP = Me.m_StatusFTP
            oDataFile.m_StatusFTPRemote = Me.m_StatusFTPRemote
            oDataFile.m_TransferFileDate = Me.m_TransferFileDate
            oDataFile.m_TypeDV = Me.m_TypeDV
            oDataFile.m_UploadDate = Me.m_UploadDate
            oDataFile.m_UpLoadUserId = Me.m_UpLoadUserId
            ' Description, NameUSU, NameORG and FlotaName are not copied, so the DataFile carries
            ' only the ids, file name, dates, device type, FTP statuses and lock status.
            oDataFile.m_StatusCompanyLock = Me.m_StatusCompanyLock
            Return oDataFile
        End Function


    End Class


End Namespace
