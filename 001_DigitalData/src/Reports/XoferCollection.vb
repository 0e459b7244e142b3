' Builds and runs the driver-list queries against DTXOF and turns the rows into Xofer objects held
' in an ArrayList. Every DoRead overload ends in wf_GetData, which takes its WHERE clause from
' wf_GetQuery. DoCount reuses the same clause with all responsible contacts and no own-driver
' filter. Property-card users are limited to their own card; other users get their organisation's
' drivers, filtered by employment window, fleet and responsible contact.
Imports Ixtavex.DB

Namespace Reports
Public Class XoferCollection
	Inherits ArrayList

#Region " Métodos estáticos "

	Private m_xofer As Xofer

#End Region

#Region " DoCount "
	''' <summary>
	''' Uses the same clause as DoRead but without the company-created restriction, so the count can
	''' exceed a DoRead made with _verSoloConductoresPropios True.
	''' </summary>
	Public Shared Function DoCount(ByVal _userInfo As UserInfo, ByVal _situacionActual As eActualSituation, ByVal _flota As Dominio.Flota) As Integer
        Dim q As QuerySQL = wf_GetQuery(_userInfo, _situacionActual, Dominio.Contacto.TODOS, _flota, False)
		Return DigitalData.DoCount(_userInfo, q.Where)
	End Function
	Public Shared Function DoCount(ByVal _userInfo As UserInfo, ByVal _situacionActual As eActualSituation) As Integer
        Dim q As QuerySQL = wf_GetQuery(_userInfo, _situacionActual, Dominio.Contacto.TODOS, Dominio.Flota.TODAS, False)
		Return DigitalData.DoCount(_userInfo, q.Where)
	End Function
#End Region

#Region " DoRead "

    Public Shared Function DoRead(ByVal _userInfo As UserInfo, ByVal _situacionActual As eActualSituation, ByVal _flota As Dominio.Flota, ByVal _verSoloConductoresPropios As Boolean) As XoferCollection
        Return DoRead(_userInfo, _situacionActual, _flota, _verSoloConductoresPropios, False)
    End Function
    Public Shared Function DoRead(ByVal _userInfo As UserInfo, ByVal _situacionActual As eActualSituation, ByVal _responsable As Dominio.Contacto, ByVal _flota As Dominio.Flota, ByVal _verSoloConductoresPropios As Boolean) As XoferCollection
        Return DoRead(_userInfo, _situacionActual, _responsable, _flota, _verSoloConductoresPropios, False)
    End Function

    Public Shared Function DoRead(ByVal _userInfo As UserInfo, ByVal _situacionActual As eActualSituation, ByVal _flota As Dominio.Flota, ByVal _verSoloConductoresPropios As Boolean, ByVal _incluirComentarios As Boolean) As XoferCollection
        Return wf_GetData(_userInfo, _situacionActual, Nothing, _flota, _verSoloConductoresPropios, _incluirComentarios)
    End Function
    Public Shared Function DoRead(ByVal _userInfo As UserInfo, ByVal _situacionActual As eActualSituation, ByVal _responsable As Dominio.Contacto, ByVal _flota As Dominio.Flota, ByVal _verSoloConductoresPropios As Boolean, ByVal _incluirComentarios As Boolean) As XoferCollection
        Return wf_GetData(_userInfo, _situacionActual, _responsable, _flota, _verSoloConductoresPropios, _incluirComentarios)
    End Function

    ''' <summary>
    ''' Shorthand for all fleets, company-created drivers only, with no comments.
    ''' </summary>
    Public Shared Function DoRead(ByVal userInfo As UserInfo, ByVal actualSituation As eActualSituation) As XoferCollection
        Return DoRead(userInfo, actualSituation, Dominio.Flota.TODAS, True, False)
    End Function

    ''' <summary>
    ''' Always returns a collection, which is empty when DoQuery gives Nothing. Each row is built
    ''' with _incluirComentarios as selectDetails, and the result table is disposed after every row
    ''' has been copied into an Xofer object.
    ''' </summary>
    Private Shared Function wf_GetData(ByVal _userInfo As UserInfo, ByVal _situacionActual As eActualSituation, ByVal _responsable As Dominio.Contacto, ByVal _flota As Dominio.Flota, ByVal _verSoloConductoresPropios As Boolean, ByVal _incluirComentarios As Boolean) As XoferCollection
        Dim q As QuerySQL = wf_GetQuery(_userInfo, _situacionActual, _responsable, _flota, _verSoloConductoresPropios)
        q = DigitalData.DoQuery(_userInfo, q)
        Dim result As New XoferCollection
        If q IsNot Nothing Then
            Dim m_xofer As Xofer
            Dim i As Integer
            For i = 0 To q.ResultsRows.Count - 1
                m_xofer = New Xofer(q.ResultsRows(i), _incluirComentarios)
                result.Add(m_xofer)
            Next
            q.Results.Dispose()
        End If
        Return result
    End Function

    Private Shared Function wf_GetQuery(ByVal _userInfo As UserInfo, ByVal _situacionActual As eActualSituation, ByVal _responsable As Dominio.Contacto, ByVal _flota As Dominio.Flota, ByVal _verSoloConductoresPropios As Boolean) As QuerySQL
        Dim q As New QuerySQL(_userInfo.WorksDB)

        ' A property-card user sees only the record matching their own country code, equipment
        ' type and card number. The situation, responsible and fleet arguments are ignored in this
        ' branch.
        If _userInfo.IsPropertyCard Then
            q.Where.String = "%dtxof%.countrycode=@pCountryCode"
            q.Where.AddParam("pCountryCode", _userInfo.CountryCode)

            q.Where.String &= " and %dtxof%.EquipmentType=@pEquipmentType"
            q.Where.AddParam("pEquipmentType", CByte(_userInfo.EquipmentType))

            q.Where.String &= " and %dtxof%.CardNumber14=@pCardNumber14"
            q.Where.AddParam("pCardNumber14", _userInfo.CardNumber14)
        Else
            q.Where.String = "%dtxof%.IdOrg=@pIdOrg"
            If _verSoloConductoresPropios Then
                q.Where.String &= " and %dtxof%.CreateByCompanyYN=@pCreateByCompanyYN"
                q.Where.AddParam("pCreateByCompanyYN", CByte(1))
            End If
            ' Enabled means CompanyInDate <= now <= CompanyOutDate, and Disabled is its exact
            ' complement, so a driver whose out date was yesterday appears only under Disabled.
            ' Any other situation adds no date filter.
            Select Case _situacionActual
                Case eActualSituation.Enabled
                    q.Where.String &= " and %dtxof%.CompanyInDate<=@pDate"
                    q.Where.String &= " and %dtxof%.CompanyOutDate>=@pDate"
                Case eActualSituation.Disabled
                    Dim pane As String
                    pane = "%dtxof%.CompanyInDate>@pDate"
                    pane &= " or %dtxof%.CompanyOutDate<@pDate"
                    q.Where.String &= " and (" & pane & ")"
            End Select

            If Not _responsable Is Nothing Then
                If _responsable.IsNinguno Then
                    q.Where.String &= " and %dtxof%.IdFlota < 1 "
                ElseIf Not _responsable.IsTodos Then
                    q.Where.String &= " and %dtxof%.IdFlota=%dtflota%.Id and %dtflota%.IdContact=@pIdResponsable"
                    q.Where.AddParam("pIdResponsable", _responsable.Id)
                End If
            End If

            ' Ninguna keeps drivers with IdFlota below 1 and Todas adds nothing. Any other fleet
            ' is matched on its Id, which is written straight into the clause.
            If (_flota.IsNinguna) Then
                q.Where.String &= " and %dtxof%.IdFlota < 1 "
            Else
                If Not (_flota.IsTodas) Then q.Where.String &= " and %dtxof%.IdFlota = " & _flota.Id
            End If

            ' pIdOrg and pDate are added only here because only this branch's clauses use them.
            q.Where.AddParam("pIdOrg", _userInfo.IdOrg)
            q.Where.AddParam("pDate", Date.Now)
        End If
        ' Applies to both branches: it excludes rows with an empty surname and the row with Id 0,
        ' and it orders by surname, first names, then Id so that equal names keep a stable order.
        q.Where.String &= " and %dtxof%.Surname<>@pSurname"
        q.Where.AddParam("pSurname", String.Empty)
        q.Where.String &= " and %dtxof%.Id<>0 "
        q.RecTop = 0
        q.Order = "%dtxof%.Surname, %dtxof%.FirstNames, %dtxof%.Id"
        q.Select = "%dtxof%.*"
        Return q
    End Function

#End Region

End Class
End Namespace
