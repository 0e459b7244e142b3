' Holds one disc's header data (date, driver id and name, card number, vehicle plate, provisional
' flag) together with its collection of subdiscs. SetValues fills the header in a single call, and
' the read-only properties hand it back. The internal functions walk the subdiscs in index order
' to derive summary values: whether any subdisc is analogic, the distance covered across a
' continuous chain of subdiscs, and the card slot they all share.
Imports DigitalTacho.FileTGD.Dictionary
Namespace DrawDisk
  Public Class Disco

    Private m_FechaDisco As Date = Constants.DateNull
    Private m_Matricula As String = String.Empty
    ''' <summary>
    ''' Starts at -1 and keeps that value until SetValues assigns an id.
    ''' </summary>
    Private m_IdConductor As Integer = -1
    Private m_NombreConductor As String = String.Empty
    Private m_IsProvisional As Boolean = False
    Private m_CardNumber14 As String = String.Empty

    Private m_Subdiscos As New SubdiscoCollection

#Region " Functions "

    Public Sub SetValues(ByVal fechaDisco As Date, _
                         ByVal idConductor As Integer, ByVal nombreConductor As String, _
                         ByVal cardNumber As String, _
                         ByVal matricula As String, _
                         ByVal isProvisional As Boolean, _
                         ByVal _CardSlotNumber As eCardSlotNumber)

      m_FechaDisco = fechaDisco
      m_IdConductor = idConductor
      m_NombreConductor = nombreConductor
      m_CardNumber14 = cardNumber
      ' The plate is stored only when the slot is defined. Otherwise the field keeps its previous
      ' value, which is empty on a new instance, and that empty plate makes GetVisualKms return
      ' -1.
      If _CardSlotNumber <> eCardSlotNumber.Undefined Then m_Matricula = matricula
      m_IsProvisional = isProvisional

    End Sub

#End Region

#Region " Properties "

    Public ReadOnly Property FechaDisco() As Date
      Get
        Return m_FechaDisco
      End Get
    End Property

    Public ReadOnly Property Matricula() As String
      Get
        Return m_Matricula
      End Get
    End Property

    Public ReadOnly Property NombreConductor() As String
      Get
        Return m_NombreConductor
      End Get
    End Property

    Public ReadOnly Property CardNumber14() As String
      Get
        Return m_CardNumber14
      End Get
    End Property

    Public ReadOnly Property IsProvisional() As Boolean
      Get
        Return m_IsProvisional
      End Get
    End Property

    Public ReadOnly Property IdConductor() As Integer
      Get
        Return m_IdConductor
      End Get
    End Property

    Public ReadOnly Property Subdiscos() As SubdiscoCollection
      Get
        Return m_Subdiscos
      End Get
    End Property

#End Region

#Region " Internal Functions "

    ''' <summary>
    ''' Returns True at the first analogic subdisc, and False when the collection is empty or none
    ''' is analogic.
    ''' </summary>
    Friend Function IsAnalogic() As Boolean
      If m_Subdiscos.Count > 0 Then
        For _I As Integer = 0 To m_Subdiscos.Count - 1
          If m_Subdiscos(_I).IsAnalogic Then Return True
        Next
      Else
        Return False
      End If
      Return False
    End Function

    ''' <summary>
    ''' Returns the last EndKms minus the first BeginKms, but only when every subdisc has both
    ''' readings (not -1) and each EndKms equals the next BeginKms. For example, 100→150 and 150→230
    ''' give 130, while 100→150 and 160→230 give -1.
    ''' </summary>
    Friend Function GetVisualKms() As Integer
      If m_Subdiscos.Count = 0 Then Return -1
      If m_Matricula.Length = 0 Then Return -1

      ' Stops at Count-2 because each subdisc is compared with the next one, so the last subdisc's
      ' readings are checked separately below.
      For _I As Integer = 0 To m_Subdiscos.Count - 2
        If m_Subdiscos(_I).BeginKms = -1 OrElse m_Subdiscos(_I).EndKms = -1 Then Return -1
        If m_Subdiscos(_I).EndKms <> m_Subdiscos(_I + 1).BeginKms Then Return -1
      Next

      If m_Subdiscos(m_Subdiscos.Count - 1).BeginKms = -1 OrElse m_Subdiscos(m_Subdiscos.Count - 1).EndKms = -1 Then Return -1
      Dim _LastKms As Integer = m_Subdiscos(m_Subdiscos.Count - 1).EndKms
      Dim _FirstKms As Integer = m_Subdiscos(0).BeginKms
      Return _LastKms - _FirstKms

    End Function

    ''' <summary>
    ''' Returns the slot shared by all subdiscs, or Undefined when the collection is empty or the
    ''' slots differ.
    ''' </summary>
    Friend Function GetCardSlotNumber() As eCardSlotNumber
      If m_Subdiscos.Count = 0 Then Return eCardSlotNumber.Undefined
      Dim _Card_slot_number As eCardSlotNumber = m_Subdiscos(0).CardSlotNumber
      For _I As Integer = 1 To m_Subdiscos.Count - 1
        If m_Subdiscos(_I).CardSlotNumber <> _Card_slot_number Then Return eCardSlotNumber.Undefined
      Next
      Return _Card_slot_number
    End Function

#End Region

  End Class

End Namespace
