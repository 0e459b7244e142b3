' Wraps an unknown activity and its disk, plus optional neighbouring activities and disks before
' and after it, for a given incident id. The fleet is resolved once in the constructor from a
' fleet list that is shared across instances and read on first need. The unknown activity's end
' date can be overridden, which changes how its duration is computed.
Option Explicit On

Imports System
Imports DigitalData.Reports


Public Class ActividadConDisco
  Private m_idIncidencia As Integer
  Private m_flota As Flota
  Private m_actividadAnterior As DigitalData.Reports.Activitat
  Private m_actividadDesconocida As DigitalData.Reports.Activitat
  Private m_actividadPosterior As DigitalData.Reports.Activitat
  Private m_discoAnterior As DigitalData.Reports.Disk
  Private m_discoDesconocido As DigitalData.Reports.Disk
  Private m_discoPosterior As DigitalData.Reports.Disk
  Private m_DateDiskEnd As Date = Nothing
  ''' <summary>
  ''' Shared by every instance and read once with the current user; it is not reloaded afterwards.
  ''' </summary>
  Private Shared Flotas As FlotaCollection = Nothing

  Public Sub New(ByVal _idIncidencia As Integer, ByVal _act As DigitalData.Reports.Activitat, ByVal _disco As DigitalData.Reports.Disk)
    m_idIncidencia = _idIncidencia
    m_actividadDesconocida = _act
    m_discoDesconocido = _disco
    ' Resolved only here, so a later change to the disk's IdFlota is not reflected in Flota.
    m_flota = GetFlota(_disco)
  End Sub

  Private Function GetFlota(ByVal _disco As DigitalData.Reports.Disk) As Flota
    ' A negative fleet id returns Nothing without reading the fleet list.
    If _disco.IdFlota < 0 Then
      Return Nothing
    End If

    If Flotas Is Nothing Then
      Flotas = FlotaCollection.DoRead(App.GetInstance.User)
    End If

    ' Linear scan that returns the first fleet with a matching Id, or Nothing when none matches.
    For Each flotaItem As Flota In Flotas
      If flotaItem.Id = _disco.IdFlota Then

        Return flotaItem
      End If
    Next

    Return Nothing
  End Function
  ''' <summary>
  ''' The previous and next pairs are optional; their properties return Nothing until these setters
  ''' are called.
  ''' </summary>
  Public Sub SetActividadAnterior(ByVal _act As DigitalData.Reports.Activitat, ByVal _disco As DigitalData.Reports.Disk)
    m_actividadAnterior = _act
    m_discoAnterior = _disco
  End Sub

  Public Sub SetActividadPosterior(ByVal _act As DigitalData.Reports.Activitat, ByVal _disco As DigitalData.Reports.Disk)
    m_actividadPosterior = _act
    m_discoPosterior = _disco
  End Sub
  Public ReadOnly Property IdIncidencia() As Integer
    Get
      Return m_idIncidencia
    End Get
  End Property
  Public ReadOnly Property ActividadAnterior() As DigitalData.Reports.Activitat
    Get
      Return m_actividadAnterior
    End Get
  End Property
  Public ReadOnly Property Flota() As Flota
    Get
      Return m_flota
    End Get
  End Property
  Public ReadOnly Property DuracionActividadDesconocida() As String
    Get
      ' Nothing for a Date is its default minimum value, so assigning that value through
      ' ActividadDesconocidaEndDate turns the override off again.
      If m_DateDiskEnd = Nothing Then
        Return ActividadDesconocida.DuradaHHMM
      End If
      ' Example: DateDisk 10 Jan, BeginSeconds 3600, end date 11 Jan, EndSeconds 7200 gives 11 Jan
      ' 02:00 minus 10 Jan 01:00, which is 1500 minutes.
      Dim minutos As Double = (m_DateDiskEnd.AddSeconds(ActividadDesconocida.EndSeconds) - ActividadDesconocida.DateDisk.AddSeconds(ActividadDesconocida.BeginSeconds)).TotalMinutes
      ' CInt rounds fractional minutes to the nearest whole number rather than truncating.
      Return DigitalTacho.Util.GethhmmFromMinutes(CInt(minutos))
    End Get
  End Property

  Public Property ActividadDesconocidaEndDate() As Date
    Get
      If m_DateDiskEnd <> Nothing Then
        Return m_DateDiskEnd
      End If

      ' Without an override, the unknown activity's own disk date is returned.
      Return ActividadDesconocida.DateDisk
    End Get
    Set(ByVal value As Date)
      m_DateDiskEnd = value
    End Set
  End Property

  Public ReadOnly Property ActividadDesconocida() As DigitalData.Reports.Activitat
    Get
      Return m_actividadDesconocida
    End Get
  End Property

  Public Property ActividadPosterior() As DigitalData.Reports.Activitat
    Get
      Return m_actividadPosterior
    End Get
    Set(ByVal value As DigitalData.Reports.Activitat)
      m_actividadPosterior = value
    End Set
  End Property

  Public ReadOnly Property DiscoDesconocido() As DigitalData.Reports.Disk
    Get
      Return m_discoDesconocido
    End Get
  End Property

  Public ReadOnly Property DiscoAnterior() As DigitalData.Reports.Disk
    Get
      Return m_discoAnterior
    End Get
  End Property

  Public ReadOnly Property DiscoPosterior() As DigitalData.Reports.Disk
    Get
      Return m_discoPosterior
    End Get
  End Property
End Class
