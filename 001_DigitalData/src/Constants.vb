Public Class Constants

#Region "Local Constants"

    '' Não mudar
    Public Const INVALID_ID As Integer = -1
    Public Const ALL_ID As Integer = -2

    '' Da mesma maneira que a USP
    Public Const NO As Byte = 0
    Public Const YES As Byte = 1

    Public Const MAXIM_KMS As Integer = &HFFFFFF ' =16.777.215 (l'ODOMETRE es de 3 bytes als fitxers Tacho) 
    Public Const MAXIM_YEAR As Integer = 2100 ' valor maxim de la suma al año, però el realment utilitzat es 254.25 dies més o menys

    ''' <summary>
    ''' This is 60 × 24 = 1440.
    ''' </summary>
    Public Const DAY_IN_MINUTES As Integer = 60 * 24

#End Region

#Region "Local Members"

    Private Shared m_DateBeginTacho As DateTime
    
    Private Shared m_DateNull As DateTime

    Private Shared m_DateInfinite As DateTime


#End Region

#Region "Constructors"

    Shared Sub New()

        m_DateBeginTacho = New DateTime(2004, 1, 1) ' only for fast verification before unplugging 
        ' Both values are parsed with the current culture when the type is first used. A resource
        ' string that does not parse makes every member of Constants throw
        ' TypeInitializationException.
        m_DateNull = DateTime.Parse(My.Resources.Constants.CstDateNull) 
        m_DateInfinite = DateTime.Parse(My.Resources.Constants.CstDateInfinite)

    End Sub

#End Region

#Region "Shared Methods"

    Friend Shared Function IsObsoleteDate(ByVal _Date As DateTime) As Boolean

        ' Comparing with Nothing tests for DateTime.MinValue. Any date that is not obsolete falls
        ' through and returns the default False.
        If _Date = Nothing OrElse _Date = m_DateNull OrElse _Date.Year >= MAXIM_YEAR Then
            Return True
        End If

    End Function

#End Region

#Region "Shared Properties"

    Public Shared ReadOnly Property DateBeginTacho() As DateTime
        Get
            Return m_DateBeginTacho
        End Get
    End Property

    Public Shared ReadOnly Property DateNull() As DateTime
        Get
            Return m_DateNull
        End Get
    End Property

    Public Shared ReadOnly Property DateInfinite() As DateTime
        Get
            Return m_DateInfinite
        End Get
    End Property

    Public Shared ReadOnly Property IsPeriodeValid(ByVal _BeginTime As DateTime, ByVal _EndTime As DateTime) As Boolean
        Get

            Dim _year As Integer

            ' control de l'any del microprocessador
            _year = _BeginTime.Year
            ' The begin year must lie from 2006 to 2099.
            If _year < 2006 Or _year >= MAXIM_YEAR Then Return False

            ' control de l'any del cloc
            _year = _EndTime.Year
            If _year < 2006 Then Return False

            ' An end year of 2100 or later skips the 50-day limit, so an open-ended period passes
            ' if begin is not after end. For example, a begin and end 59 days apart in 2010
            ' returns False.
            If _year < MAXIM_YEAR Then
                If (_EndTime - _BeginTime).TotalDays > 50 Then Return False
            End If

            ' càlcul de la diferència
            If _BeginTime > _EndTime Then Return False

            ' si arriba fins aquí és OK
            Return True

        End Get
    End Property     

#End Region

End Class
