' Keeps the list of night-time periods inside one string setting, Option_ColecHorarisNocturns, and
' defines the types that describe such periods. getLlista rebuilds an ArrayList from the stored
' text, and guardaLlista writes a list back, both through Serializer. HorarioNocturno works out
' seconds since midnight whenever its start or end time is set. Horario carries the same CodiPais
' and times without that step.
Option Compare Text
#Region "Imports"
Imports DigitalData
Imports DigitalTacho
Imports DigitalTacho.FileTGD.Dictionary
Imports System.Collections
imports DigitalData.Reports
#End Region
Public NotInheritable Class TractarHorariNocturn
    ''' <summary>
    ''' recuperem la llista de horaris nocturns definits en els settings
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getLlista() As ArrayList
        Dim des As New Serializer
        Dim llista As ArrayList

        ' A missing or empty setting produces a new empty list instead of being passed to the
        ' deserializer.
        If My.Settings.Option_ColecHorarisNocturns Is Nothing Or My.Settings.Option_ColecHorarisNocturns = "" Then
            llista = New ArrayList
        Else
            llista = des.DesSerialitzar(My.Settings.Option_ColecHorarisNocturns)
        End If
        Return llista
    End Function
    ''' <summary>
    ''' guardem la llista d'horaris nocturns en els settings
    ''' </summary>
    ''' <param name="Llista"></param>
    ''' <remarks></remarks>
    Public Sub guardaLlista(ByVal Llista As ArrayList)


        Dim ser As New Serializer
        ' Only assigns the setting; nothing here calls My.Settings.Save, so the list reaches disk
        ' only when the settings are saved.
        My.Settings.Option_ColecHorarisNocturns = ser.Serialitza(Llista)

    End Sub
End Class
''' <summary>
''' Marked Serializable because its instances sit inside the serialized list held in the settings.
''' </summary>
<Serializable()> _
Public Class HorarioNocturno
    Private _codiPais As String = ""
    Private _horaInici As DateTime
    Private _horaFinal As DateTime
    Private _segonsHoraInicial As Integer
    Private _segonsHoraFinal As Integer

    Public Property CodiPais() As String
        Get
            Return _codiPais
        End Get
        Set(ByVal value As String)
            _codiPais = value
        End Set
    End Property

    Public Property HoraInici() As DateTime
        Get
            Return _horaInici
        End Get
        Set(ByVal value As DateTime)
            _horaInici = value
            ' Only the time of day counts. Midnight minus that time gives a negative span, and
            ' flipping its sign gives seconds since midnight, so 22:30:00 gives 81000 whatever the
            ' date part.
            Dim finsMitjaNit As TimeSpan = New TimeSpan(0, 0, 0)
            Dim dHoraFi As TimeSpan = New TimeSpan(_horaInici.Hour, _horaInici.Minute, _horaInici.Second)
            Dim resul As TimeSpan
            resul = New TimeSpan
            resul = finsMitjaNit - dHoraFi
            _segonsHoraInicial = CInt(resul.TotalSeconds * -1)
        End Set


    End Property
    Public Property HoraFinal() As DateTime
        Get
            Return _horaFinal
        End Get
        Set(ByVal value As DateTime)
            _horaFinal = value
            ' Same computation for the end time: 06:00:00 gives 21600. For a period that crosses
            ' midnight, SegonsHoraFinal is therefore smaller than SegonsHoraInicial.
            Dim finsMitjaNit As TimeSpan = New TimeSpan(0, 0, 0)
            Dim dHoraFi As TimeSpan = New TimeSpan(_horaFinal.Hour, _horaFinal.Minute, _horaFinal.Second)
            Dim resul As TimeSpan
            resul = New TimeSpan
            resul = finsMitjaNit - dHoraFi
            _segonsHoraFinal = CInt(resul.TotalSeconds * -1)
        End Set
    End Property
    ''' <summary>
    ''' segons des de mitja nit fins l'hora d'inici
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property SegonsHoraInicial() As Integer

        Get
            ' Stays 0 until HoraInici has been set, since only that setter fills it.
            Return _segonsHoraInicial
        End Get

    End Property
    ''' <summary>
    ''' segons des de mitja nit fins a l'hora final
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property SegonsHoraFinal() As Integer
        Get
            Return _segonsHoraFinal
        End Get
    End Property
End Class
''' <summary>
''' Holds the same data as HorarioNocturno, without the seconds fields or the Serializable mark.
''' </summary>
Public Class Horario
    Private _codiPais As String
    Private _horaInici As DateTime
    Private _horaFinal As DateTime

    Public Property CodiPais() As String
        Get
            Return _codiPais
        End Get
        Set(ByVal value As String)
            _codiPais = value
        End Set
    End Property

    Public Property HoraInici() As DateTime
        Get
            Return _horaInici
        End Get
        Set(ByVal value As DateTime)
            _horaInici = value
        End Set
    End Property

    Public Property HoraFinal() As DateTime
        Get
            Return _horaFinal
        End Get
        Set(ByVal value As DateTime)
            _horaFinal = value
        End Set
    End Property
End Class
