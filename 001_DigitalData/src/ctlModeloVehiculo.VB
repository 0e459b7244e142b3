Imports Ixtavex
Imports Ixtavex.DB
Imports System.Collections.Generic
Imports System.Data

Public Class ctlModeloVehiculo
    Private m_user As UserInfo
    Private m_modelo As Global.DigitalData.Dominio.ModeloVehiculo

    Public Property DataObject() As Global.DigitalData.Dominio.ModeloVehiculo
        Get
            Return m_modelo
        End Get
        Set(ByVal Value As Global.DigitalData.Dominio.ModeloVehiculo)
            m_modelo = Value
        End Set
    End Property

    Public Sub New(ByVal user As UserInfo)
        Me.New(user, Nothing)
    End Sub
    Public Sub New(ByVal user As UserInfo, ByVal modelo As Global.DigitalData.Dominio.ModeloVehiculo)
        m_modelo = modelo
        m_user = user
        m_repository = New Global.DigitalData.Repository.ModeloVehiculoRepository(user)
    End Sub

    Protected m_repository As Global.DigitalData.Repository.ModeloVehiculoRepository

    Public Sub Validate_Marca()
        If DataObject.Marca.Trim.Length = 0 Then
            Throw New ApplicationException(My.Resources.Errors.CampoEnBlanco)
        End If
        Validate_MarcaModelo()
    End Sub

    Public Sub Validate_Modelo()
        If DataObject.Modelo.Trim.Length = 0 Then
            Throw New ApplicationException(My.Resources.Errors.CampoEnBlanco)
        End If
        Validate_MarcaModelo()
    End Sub

    Private Sub Validate_MarcaModelo()
        If Me.Count(DataObject.Id, DataObject.Marca, DataObject.Modelo) > 0 Then Throw New ApplicationException(My.Resources.Errors.MarcaYModeloRepetidos)
    End Sub

    Public ReadOnly Property CanBeDeleted() As Boolean
        Get
            If Dictionary.DataVEH.Count(m_user, m_modelo) > 0 Then Return False
            Return True
        End Get
    End Property

    Public Function Count(ByVal p_Id As Integer, ByVal p_Marca As String, ByVal p_Modelo As String) As Integer
        Dim qry As DB.QuerySQL = New DB.QuerySQL(m_user.WorksDB)
        qry.Select = "*"
        qry.RecTop = 0
        qry.FromTable = "%dtmodel%"
        qry.Where.String = "%dtmodel%.Id <> @p_Id AND %dtmodel%.Brand = @p_Marca AND %dtmodel%.Model = @p_Modelo"
        qry.Where.Parameters.Add("p_Id", p_Id)
        qry.Where.Parameters.Add("p_Marca", p_Marca)
        qry.Where.Parameters.Add("p_Modelo", p_Modelo)
        qry = DoQuery(m_user, qry)
        If qry Is Nothing Then Return 0
        Return qry.ResultsRows.Count
    End Function

    Private Function wf_GetData(ByVal userInfo As Global.DigitalData.UserInfo) As List(Of Global.DigitalData.Dominio.ModeloVehiculo)
        Dim qry As QuerySQL = wf_GetQuery(userInfo)
        Return wf_GetData(userInfo, qry)
    End Function
    Private Function wf_GetData(ByVal userInfo As Global.DigitalData.UserInfo, ByVal qry As QuerySQL) As List(Of Global.DigitalData.Dominio.ModeloVehiculo)
        Dim rows As List(Of Global.DigitalData.Dominio.ModeloVehiculo) = New List(Of Dominio.ModeloVehiculo)
        qry = DoQuery(userInfo, qry)
        If Not qry Is Nothing Then
            For i As Integer = 0 To qry.ResultsRows.Count - 1
                Dim m As New Global.DigitalData.Dominio.ModeloVehiculo(qry.ResultsRows(i))
                rows.Add(m)
            Next
            qry.Results.Dispose()
        End If
        Return rows
    End Function

    Private Function wf_GetQuery(ByVal userInfo As Global.DigitalData.UserInfo) As QuerySQL
        Dim qry As DB.QuerySQL = New DB.QuerySQL(userInfo.WorksDB)
        qry.Where.String = "%dtmodel%.Id > -1"
        qry.RecTop = 0
        qry.Order = "%dtmodel%.Brand, %dtmodel%.Model"
        qry.Select = "%dtmodel%.*"

        Return qry
    End Function

    Public Function RetrieveAll() As Dominio.ModeloVehiculo.Collection
        Return m_repository.RetrieveAll
    End Function

    Public Function RetrieveById(ByVal id As Integer) As Dominio.ModeloVehiculo
        Return m_repository.RetrieveById(id, True)
    End Function

    Public Sub Delete()
        m_repository.Delete(m_modelo)
    End Sub

#Region " HasDataObjectChanged"

    Private m_hasDataObjectChanged As Boolean
    Public Property HasDataObjectChanged() As Boolean
        Get
            Return m_hasDataObjectChanged
        End Get
        Set(ByVal Value As Boolean)
            m_hasDataObjectChanged = Value
        End Set
    End Property

    Public Function CreateNewDataObject() As Dominio.ModeloVehiculo
        Dim m_modelo As Dominio.ModeloVehiculo = New Dominio.ModeloVehiculo()
        m_modelo.TiposRevision = New Repository.TipoRevisionRepository(m_user).RetrieveAll(True)
        Return m_modelo
    End Function

#End Region


End Class
