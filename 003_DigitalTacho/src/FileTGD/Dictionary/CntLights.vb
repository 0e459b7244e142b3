' Read-only data holders for card identification. Identification gathers the card number, the
' issuing authority, the issue, validity and expiry dates, and one sub-object each for holder,
' workshop, control body and company details. Every field starts as String.Empty,
' Constants.DateNull or a new object, so a value that was never read comes back empty rather than
' Nothing. Fields and constructors are Friend or Private, so only code in this assembly creates
' and fills these objects, and outside callers see only getters. Identification.DoRead picks the
' generation-specific reader that builds and fills the instance.
Namespace FileTGD.Dictionary

    '7.47. Card identification and driver card holder identification

    Public Class IdentificationHolder
        ''' <summary>
        ''' The holder fields are Friend so Identification's reader can set them directly through
        ''' m_Holder; a name that is not read stays String.Empty.
        ''' </summary>
        Friend m_Surname As String = String.Empty
        Friend m_FirstNames As String = String.Empty
        ''' <summary>
        ''' Constants.DateNull means no birth date was read, so callers should compare with it to
        ''' detect an unset date.
        ''' </summary>
        Friend m_BirthDate As Date = Constants.DateNull
        ''' <summary>
        ''' This is created up front, so PreferredLanguage returns an object even when no language
        ''' data was read.
        ''' </summary>
        Friend m_PreferredLanguage As New LanguageTGD()

        ''' <summary>
        ''' The Friend constructor means only this assembly can create holders; outside code gets
        ''' them through Identification.Holder.
        ''' </summary>
        Friend Sub New()
        End Sub

        Public ReadOnly Property Surname() As String
            Get
                Return m_Surname
            End Get
        End Property
        Public ReadOnly Property FirstNames() As String
            Get
                Return m_FirstNames
            End Get
        End Property
        ''' <summary>
        ''' This is recomputed on every read from the current surname and first names by
        ''' Util.GetVisualLargeName, so it always matches the two stored fields.
        ''' </summary>
        Public ReadOnly Property LargeName() As String
            Get
                Return Util.GetVisualLargeName(m_Surname, m_FirstNames)
            End Get
        End Property
        Public ReadOnly Property BirthDate() As Date
            Get
                Return m_BirthDate
            End Get
        End Property
        Public ReadOnly Property PreferredLanguage() As LanguageTGD
            Get
                Return m_PreferredLanguage
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Workshop details: name, address and holder names, with no birth date. The Friend fields are
    ''' filled by the assembly's reading code.
    ''' </summary>
    Public Class IdentificationWorkShop
        Friend m_Name As String = String.Empty
        Friend m_Address As String = String.Empty
        Friend m_HolderSurname As String = String.Empty
        Friend m_HolderFirstNames As String = String.Empty
        Friend m_PreferredLanguage As New LanguageTGD()

        Friend Sub New()
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return m_Name
            End Get
        End Property
        Public ReadOnly Property Address() As String
            Get
                Return m_Address
            End Get
        End Property
        Public ReadOnly Property HolderSurname() As String
            Get
                Return m_HolderSurname
            End Get
        End Property
        Public ReadOnly Property HolderFirstNames() As String
            Get
                Return m_HolderFirstNames
            End Get
        End Property
        Public ReadOnly Property PreferredLanguage() As LanguageTGD
            Get
                Return m_PreferredLanguage
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Control body details. The fields are the same as IdentificationWorkShop, but it is a
    ''' separate type, so a change to one is not applied to the other.
    ''' </summary>
    Public Class IdentificationControl
        Friend m_Name As String = String.Empty
        Friend m_Address As String = String.Empty
        Friend m_HolderSurname As String = String.Empty
        Friend m_HolderFirstNames As String = String.Empty
        Friend m_PreferredLanguage As New LanguageTGD()

        Friend Sub New()
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return m_Name
            End Get
        End Property
        Public ReadOnly Property Address() As String
            Get
                Return m_Address
            End Get
        End Property
        Public ReadOnly Property HolderSurname() As String
            Get
                Return m_HolderSurname
            End Get
        End Property
        Public ReadOnly Property HolderFirstNames() As String
            Get
                Return m_HolderFirstNames
            End Get
        End Property
        Public ReadOnly Property PreferredLanguage() As LanguageTGD
            Get
                Return m_PreferredLanguage
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Company details: only name, address and preferred language, with no holder names.
    ''' </summary>
    Public Class IdentificationCompany
        Friend m_Name As String = String.Empty
        Friend m_Address As String = String.Empty
        Friend m_PreferredLanguage As New LanguageTGD()

        Friend Sub New()
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return m_Name
            End Get
        End Property
        Public ReadOnly Property Address() As String
            Get
                Return m_Address
            End Get
        End Property
        Public ReadOnly Property PreferredLanguage() As LanguageTGD
            Get
                Return m_PreferredLanguage
            End Get
        End Property
    End Class

    Partial Public Class Identification
        ''' <summary>
        ''' These fields are Private, unlike the sub-objects' Friend fields, so only
        ''' Identification's own code, including its other partial parts, can assign them.
        ''' </summary>
        Private m_FullCardNumber As New FullCardNumber
        Private m_IssuingAuthorityName As String = String.Empty
        Private m_IssueDate As Date = Constants.DateNull
        Private m_ValidityBegin As Date = Constants.DateNull
        Private m_ExpireDate As Date = Constants.DateNull
        ''' <summary>
        ''' All four sub-objects exist from construction, so Holder, WorkShop, ControlBody and
        ''' Company never return Nothing; any the reader leaves unfilled keep their empty defaults.
        ''' </summary>
        Private m_Holder As New IdentificationHolder
        Private m_WorkShop As New IdentificationWorkShop
        Private m_ControlBody As New IdentificationControl
        Private m_Company As New IdentificationCompany

        Friend Sub New()
        End Sub

        Public ReadOnly Property FullCardNumber() As FullCardNumber
            Get
                Return m_FullCardNumber
            End Get
        End Property
        Public ReadOnly Property IssuingAuthorityName() As String
            Get
                Return m_IssuingAuthorityName
            End Get
        End Property
        Public ReadOnly Property IssueDate() As Date
            Get
                Return m_IssueDate
            End Get
        End Property
        Public ReadOnly Property ValidityBegin() As Date
            Get
                Return m_ValidityBegin
            End Get
        End Property
        Public ReadOnly Property ExpireDate() As Date
            Get
                Return m_ExpireDate
            End Get
        End Property
        Public ReadOnly Property Holder() As IdentificationHolder
            Get
                Return m_Holder
            End Get
        End Property
        Public ReadOnly Property WorkShop() As IdentificationWorkShop
            Get
                Return m_WorkShop
            End Get
        End Property
        Public ReadOnly Property ControlBody() As IdentificationControl
            Get
                Return m_ControlBody
            End Get
        End Property
        Public ReadOnly Property Company() As IdentificationCompany
            Get
                Return m_Company
            End Get
        End Property

        ''' <summary>
        ''' Only G1 goes to DoReadG1, and every other generation value goes to DoReadG2, so a new
        ''' generation would be parsed with the G2 layout unless a branch is added here.
        ''' </summary>
        Friend Shared Function DoRead(vDatos() As Byte, ByVal tAppDC As ApplicationIdentification, ByVal _Generation As eGenerationTacho) As Identification
            If _Generation = eGenerationTacho.G1 Then
                Return DoReadG1(vDatos, tAppDC)
            End If
            Return DoReadG2(vDatos, tAppDC)
        End Function

    End Class

End Namespace
