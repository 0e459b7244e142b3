' Models SMS response statuses as a fixed set of shared instances, each pairing a lowercase
' message key with a localized description taken from resources. The Is* checks compare message
' keys, not references, so any instance with the same key counts as the same status. The All
' collection is built on first use and holds every status except Undefined. Its FindByMsg turns
' raw response text into a status: it trims and lowercases the text first and falls back to
' Undefined when nothing matches.
Namespace Dictionary
Public Class SmsResponseStatus

    Private ReadOnly m_msg As String
    Public ReadOnly Description As String

#Region " Constructor & Factory "

    ''' <summary>
    ''' The constructor is private, so the only instances are the shared ones declared below and
    ''' every key is fixed by this class.
    ''' </summary>
    Private Sub New(ByVal _msg As String, ByVal _description As String)

        m_msg = _msg
        Description = _description

    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' Each Is* property compares the m_msg strings, so the result does not depend on which object
    ''' holds the key.
    ''' </summary>
    Public ReadOnly Property IsUndefined() As Boolean
        Get
            Return (m_msg = Undefined.m_msg)
        End Get
    End Property

    Public ReadOnly Property IsOk() As Boolean
        Get
            Return (m_msg = OK.m_msg)
        End Get
    End Property

    Public ReadOnly Property IsInvalidCustomer() As Boolean
        Get
            Return (m_msg = InvalidCustomer.m_msg)
        End Get
    End Property

    Public ReadOnly Property IsOutOfService() As Boolean
        Get
            Return (m_msg = OutOfService.m_msg)
        End Get
    End Property

    Public ReadOnly Property IsFail() As Boolean
        Get
            Return (m_msg = Fail.m_msg)
        End Get
    End Property

    Public ReadOnly Property IsNoValidQuote() As Boolean
        Get
            Return (m_msg = NoValidQuote.m_msg)
        End Get
    End Property

#End Region

#Region " Instances "

    ''' <summary>
    ''' Undefined is the not-found result of FindByMsg and is refused by Collection.Add. Every key
    ''' is lowercase because FindByMsg lowercases its input, so a key containing capitals could
    ''' never be found.
    ''' </summary>
    Public Shared Undefined As New SmsResponseStatus("-undefined-", My.Resources.Dictionary.NoDefinido)

    Public Shared OutOfService As New SmsResponseStatus("out of service", My.Resources.Dictionary.FueraServicio)

    Public Shared OK As New SmsResponseStatus("ok", My.Resources.Dictionary.FinalizadoOk)

    Public Shared Fail As New SmsResponseStatus("ko", My.Resources.Dictionary.FinalizadoKo)

    Public Shared InvalidCustomer As New SmsResponseStatus("no valid customer", My.Resources.Dictionary.ClienteNoValido)

    Public Shared NoValidQuote As New SmsResponseStatus("no valid quote", My.Resources.Dictionary.ClienteSinSaldo)

#End Region

#Region " Cache "

    Private Shared m_collection As SmsResponseStatus.Collection
    ''' <summary>
    ''' Built on the first read and stored in m_collection; every later read returns that same
    ''' collection.
    ''' </summary>
    Public Shared ReadOnly Property All() As SmsResponseStatus.Collection
        Get
            If (m_collection Is Nothing) Then
                Dim l_collection As New SmsResponseStatus.Collection()
                With l_collection
                    .Add(SmsResponseStatus.OutOfService)
                    .Add(SmsResponseStatus.OK)
                    .Add(SmsResponseStatus.Fail)
                    .Add(SmsResponseStatus.InvalidCustomer)
                    .Add(SmsResponseStatus.NoValidQuote)
                End With
                m_collection = l_collection
            End If
            Return m_collection
        End Get
    End Property

#End Region

#Region " Collection "

    Public Class Collection

        Private m_items As New List(Of SmsResponseStatus)

        Public Sub Add(ByVal _item As SmsResponseStatus)
            ' Undefined is refused, so an Undefined result from FindByMsg always means that no
            ' entry matched.
            If _item.IsUndefined Then Exit Sub

            ' Duplicate keys are ignored. For example, adding OK twice keeps a single entry,
            ' because the second FindByMsg("ok") returns the first OK, which is not Undefined.
            Dim l_item As SmsResponseStatus = FindByMsg(_item.m_msg)
            If Not l_item.IsUndefined Then Exit Sub

            m_items.Add(_item)
        End Sub

        Public Function FindByMsg(ByVal _msg As String) As SmsResponseStatus
            ' The input is normalised, so " OK " and "Ok" both find the OK status. A Nothing
            ' argument throws here, before the scan starts.
            _msg = _msg.Trim.ToLower()
            ' A linear scan that returns the first entry whose key matches exactly.
            For Each l_item As SmsResponseStatus In m_items
                If l_item.m_msg = _msg Then Return l_item
            Next
            Return SmsResponseStatus.Undefined
        End Function

        Public ReadOnly Property Items() As SmsResponseStatus()
            Get
                ' ToArray returns a new array, so changing that array does not change the
                ' collection.
                Return m_items.ToArray
            End Get
        End Property

    End Class

#End Region

End Class
End Namespace
