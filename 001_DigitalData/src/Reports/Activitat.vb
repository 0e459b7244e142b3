' Represents one tachograph activity period within a day disk: the kind of activity and its start
' and end as seconds added to the disk date. The constructor fills the disk id, start second and
' activity kind from a data row. End second and disk date keep their defaults until SetEndSeconds
' and SetDateDisk are called. The time, duration and description properties are all derived from
' these fields.
Imports DigitalTacho

Namespace Reports

    Public Class Activitat

#Region " Fields "
        Private m_IdDsk As Integer = 0
        Private m_BeginSeconds As Integer = 0
        ''' <summary>
        ''' Defaults to 86399, the last second of a day, so an activity whose end is never set runs
        ''' to the end of the disk day.
        ''' </summary>
        Private m_EndSeconds As Integer = 24 * 60 * 60 - 1
        ''' <summary>
        ''' Defaults to the current date until SetDateDisk is called, so HoraInici and HoraFi depend
        ''' on that call.
        ''' </summary>
        Private m_DateDisk As Date = Today
        ''' <summary>
        ''' Replaced by the row's Activity value in the constructor.
        ''' </summary>
        Private m_Activitat As FileTGD.Dictionary.eActivitatInfo = FileTGD.Dictionary.eActivitatInfo.Disponibilidad

#End Region

#Region " Public Methods "

        Public Sub SetEndSeconds(ByVal _endSeconds As Integer)
            m_EndSeconds = _endSeconds
        End Sub

        Public Sub SetDateDisk(ByVal _dateDisk As Date)
            m_DateDisk = _dateDisk
        End Sub

#End Region

#Region " Public Properties "

        Public ReadOnly Property DateDisk() As Date
            Get
                Return m_DateDisk
            End Get
        End Property

        Public ReadOnly Property BeginSeconds() As Integer
            Get
                Return m_BeginSeconds
            End Get
        End Property

        Public ReadOnly Property EndSeconds() As Integer
            Get
                Return m_EndSeconds
            End Get
        End Property

        Public ReadOnly Property HoraInici() As Date
            Get
                Return m_DateDisk.AddSeconds(m_BeginSeconds)
            End Get
        End Property

        Public ReadOnly Property HoraFi() As Date
            Get
                Return m_DateDisk.AddSeconds(m_EndSeconds)
            End Get
        End Property

        Public ReadOnly Property DuradaEnSegons() As Integer
            Get
                Return m_EndSeconds - m_BeginSeconds
            End Get
        End Property

        Public ReadOnly Property DuradaEnMinuts() As Integer
            Get
                ' CInt rounds to nearest with ties to even: 90 seconds gives 2 minutes, and 150
                ' seconds also gives 2.
                Return CInt(Me.DuradaEnSegons / 60)
            End Get
        End Property

        Public ReadOnly Property DuradaHHMM() As String
            Get
                Return DigitalTacho.Util.GethhmmFromMinutes(Me.DuradaEnMinuts)
            End Get
        End Property

        Public ReadOnly Property IdDisk() As Integer
            Get
                Return m_IdDsk
            End Get
        End Property

        Public ReadOnly Property DescripcioActivitat() As String
            Get
                ' Activity values outside the listed cases fall to Case Else and get the
                ' not-defined text.
                Select Case m_Activitat
                    Case FileTGD.Dictionary.eActivitatInfo.Conduccion
                        Return My.Resources.Reports.DescConduccion
                    Case FileTGD.Dictionary.eActivitatInfo.Trabajo
                        Return My.Resources.Reports.DescTrabajo
                    Case FileTGD.Dictionary.eActivitatInfo.Disponibilidad
                        Return My.Resources.Reports.DescDisponibilidad
                    Case FileTGD.Dictionary.eActivitatInfo.Descanso
                        Return My.Resources.Reports.DescDescanso
                    Case FileTGD.Dictionary.eActivitatInfo.Desconocida
                        Return My.Resources.Reports.DescDesconocida
                    Case Else
                        Return My.Resources.Reports.DescNoDefinida
                End Select
            End Get
        End Property

        Public ReadOnly Property IdActivitat() As FileTGD.Dictionary.eActivitatInfo
            Get
                Return m_Activitat
            End Get
        End Property

#End Region

#Region " Private Constructor "

        ''' <summary>
        ''' Only IdDsk, BeginSeconds and Activity are read from the row. The Activity integer is
        ''' cast to the enumeration as is, so a value outside it reaches Case Else in
        ''' DescripcioActivitat.
        ''' </summary>
        Friend Sub New(ByVal oDataRow As DataRow)
            Me.m_IdDsk = Dictionary.fd.GetInt32(oDataRow, "IdDsk")
            Me.m_BeginSeconds = Dictionary.fd.GetInt32(oDataRow, "BeginSeconds")
            Me.m_Activitat = CType(Dictionary.fd.GetInt32(oDataRow, "Activity"), FileTGD.Dictionary.eActivitatInfo)
        End Sub

#End Region

    End Class

End Namespace
