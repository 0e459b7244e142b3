Namespace DigitalReports

    ''' <summary>
    ''' The reports of one tachograph file (driver card or vehicle unit), shown in the preview:
    ''' what the file holds, and its analysis (days, activities and infringements).
    ''' </summary>
    Public Interface IFileReport
        Sub RunReportContents()
        Sub RunReportAnalysis(ByVal baremo As DigitalRules.eBaremoSancionador, ByVal colorConduccion As Color, ByVal colorPausa As Color, ByVal colorTrabajo As Color, ByVal colorDisponible As Color, _
                              ByVal unificarDescansos As Boolean, ByVal islaInferior2300M2 As Boolean, ByVal omplirDiesDeDescansManual As Boolean, ByVal paisEmpresa As DigitalTacho.FileTGD.Country, ByVal fechaMaxima As Date)
    End Interface

    ''' <summary>Gives the file reports of a file by its equipment type.</summary>
    Public NotInheritable Class FactoryFileReport

        Private Sub New()
        End Sub

        ''' <summary>
        ''' A vehicle-unit file gets HandlerFicheroVehiculo, any card file HandlerFicheroConductor.
        ''' With contenido True (the contents buttons) the card is read whole, non-critical
        ''' sections included, so that the contents show everything the file holds.
        ''' </summary>
        Public Shared Function getFileReport(ByVal pathFileName As String, ByVal tipo As DigitalTacho.FileTGD.Dictionary.eEquipmentType, ByVal unificarDescansos As Boolean, _
                                             ByVal excludeNonCriticalSections As Boolean, ByVal acceleracionMS As Byte, Optional ByVal contenido As Boolean = False) As IFileReport
            If tipo = DigitalTacho.FileTGD.Dictionary.eEquipmentType.VehicleUnit Then
                Return New HandlerFicheroVehiculo(pathFileName, acceleracionMS)
            End If
            Return New HandlerFicheroConductor(pathFileName, unificarDescansos, excludeNonCriticalSections AndAlso Not contenido)
        End Function

    End Class

End Namespace
