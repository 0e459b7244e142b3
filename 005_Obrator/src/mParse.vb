''' <summary>
''' Looks up cached fleet and contact records by integer id through each cache's FindById.
''' </summary>
Module mParse

#Region "Parsers object"

    Public Function CFlota(ByVal _id As Integer) As DigitalData.Dominio.Flota
        Return DigitalData.Dominio.Flota.Cache.All.FindById(_id)
    End Function
    Public Function CContacto(ByVal _id As Integer) As DigitalData.Dominio.Contacto
        Return DigitalData.Dominio.Contacto.Cache.All.FindById(_id)
    End Function

#End Region

End Module
