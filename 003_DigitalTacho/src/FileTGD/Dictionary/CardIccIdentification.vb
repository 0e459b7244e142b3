Imports Ixtavex.Common
Namespace FileTGD.Dictionary

Public Class CardIccIdentification
    Private m_ClockStop As Byte = 0
    Private m_CardExtendedSerialNumber As New ExtendedSerialNumber
    Private m_CardApprovalNumber As String = String.Empty
    Private m_CardPersonaliserID As String = String.Empty
    Private m_EmbedderIcAssembleId As String = String.Empty
    Private m_IcIdentifier As String = String.Empty

    ''' <summary>
    ''' The extended serial number is always set, either by the field initializer or by DoRead, so
    ''' ToString on it has an instance to call.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim txt As String = _
            String.Format("ClockStop:{0},ApprovalNumber:{1},PersonaliserID:{2},Emdeber:{3},CardExt:'{4}',IcIdentifier:{5}", _
                          m_ClockStop, m_CardApprovalNumber, m_CardPersonaliserID, m_EmbedderIcAssembleId, _
                          m_CardExtendedSerialNumber.ToString, m_IcIdentifier)
        Return txt
    End Function

    ''' <summary>
    ''' este numero corresponde al Extended Serial Number, que es el valor que
    ''' usan los lectores de tarjetas para extraer de las tarjeta su ID
    ''' </summary>
    Public ReadOnly Property CardExtendedSerialNumber As ExtendedSerialNumber
        Get
            Return m_CardExtendedSerialNumber
        End Get
    End Property

    ''' <summary>
    ''' este codigo es un numero que identifica las aprobaciones (pruebas superadas) de un sistema,
    ''' en este caso el sistema a aprobar es el proceso de emisión de tarjetas de conductor
    ''' </summary>
    Public ReadOnly Property CardApprovalNumber As String
        Get
            Return m_CardApprovalNumber
        End Get
    End Property
    ''' <summary>
    ''' Este código identifica a las empresas personalizadoras de cada estado miembro
    ''' </summary>
    Public ReadOnly Property CardPersonaliserID As String
        Get
            Return m_CardPersonaliserID
        End Get
    End Property
    ''' <summary>
    ''' este número identifica a la empresa y planta que monta el dispositivo mecánico de la tarjeta
    ''' </summary>
    Public ReadOnly Property EmbedderIcAssembleId As String
        Get
            Return m_EmbedderIcAssembleId
        End Get
    End Property
    ''' <summary>
    ''' este número identifica al fabricante y familia de IC en el que se basa la tarjeta
    ''' </summary>
    Public ReadOnly Property IcIdentifier As String
        Get
            Return m_IcIdentifier
        End Get
    End Property
    ''' <summary>
    ''' indica la capacidad de la tarjeta de poder parar su reloj interno.
    ''' 1=la tarjeta puede reutilizar la última velocidad de reloj
    ''' 0=la tarjeta debe regresar a la frecuencia de reloj mas baja y el lector debe activar el reloj a esa frecuencia mas baja
    ''' </summary>
    ''' <remarks>ver manual de arquitectura-inicialización</remarks>
    Public ReadOnly Property ClockStop As Byte
        Get
            Return m_ClockStop
        End Get
    End Property

    Friend Sub New()
    End Sub
    ''' <summary>
    ''' The 25 bytes are laid out as: clock stop (1), extended serial number (8), approval number
    ''' (8), personaliser (1), embedder (5), IC identifier (2), giving 1 + 8 + 8 + 1 + 5 + 2 = 25.
    ''' </summary>
    Friend Shared Function DoRead(ByVal vDatos As Byte()) As CardIccIdentification
        If vDatos.Length <> 25 Then Throw New Exception("'CardIccIdentification' " & My.Resources.Errors.TamañoIncorrecto)

        Dim bf As New BytesFunction(vDatos)
        Dim tDatos As New CardIccIdentification()

        tDatos.m_ClockStop = bf.GetByte(0)
        ' This replaces the instance created by the field initializer, so every read starts from a
        ' fresh serial number object.
        tDatos.m_CardExtendedSerialNumber = New ExtendedSerialNumber()
        tDatos.m_CardExtendedSerialNumber.DoRead(bf.GetBytes(1, 8))
        Dim sTmp As String
        ' Only the approval number is decoded as IA5. The other text fields use GetString. Every
        ' field is trimmed to remove padding.
        sTmp = bf.GetStringIA5(9, 8)
        tDatos.m_CardApprovalNumber = sTmp.Trim
        sTmp = bf.GetString(17, 1)
        tDatos.m_CardPersonaliserID = sTmp.Trim
        sTmp = bf.GetString(18, 5)
        tDatos.m_EmbedderIcAssembleId = sTmp.Trim()
        sTmp = bf.GetString(23, 2)
        tDatos.m_IcIdentifier = sTmp.Trim()

        Return tDatos
    End Function

End Class
End Namespace
