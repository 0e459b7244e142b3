Namespace DigitalReports

    ''' <summary>
    ''' The texts of this library's reports (resReports.resx, in Spanish), by name.
    ''' </summary>
    Friend NotInheritable Class resReports

        Private Shared s_ResourceManager As Global.System.Resources.ResourceManager

        Private Sub New()
        End Sub

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If s_ResourceManager Is Nothing Then
                    s_ResourceManager = New Global.System.Resources.ResourceManager("Obrator.DigitalReports.resReports", GetType(resReports).Assembly)
                End If
                Return s_ResourceManager
            End Get
        End Property

        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo

        Friend Shared ReadOnly Property AceleracionBrusca() As String
            Get
                Return ResourceManager.GetString("AceleracionBrusca", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property AceleracionMaxima() As String
            Get
                Return ResourceManager.GetString("AceleracionMaxima", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Actividad() As String
            Get
                Return ResourceManager.GetString("Actividad", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Aviso() As String
            Get
                Return ResourceManager.GetString("Aviso", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Concepto() As String
            Get
                Return ResourceManager.GetString("Concepto", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Conduccion() As String
            Get
                Return ResourceManager.GetString("Conduccion", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Conductor() As String
            Get
                Return ResourceManager.GetString("Conductor", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Descanso() As String
            Get
                Return ResourceManager.GetString("Descanso", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Disponibilidad() As String
            Get
                Return ResourceManager.GetString("Disponibilidad", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Duracion() As String
            Get
                Return ResourceManager.GetString("Duracion", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property ErrorLectura() As String
            Get
                Return ResourceManager.GetString("ErrorLectura", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property EstadoAviso() As String
            Get
                Return ResourceManager.GetString("EstadoAviso", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property EstadoTarjeta() As String
            Get
                Return ResourceManager.GetString("EstadoTarjeta", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Eventos() As String
            Get
                Return ResourceManager.GetString("Eventos", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Extraccion() As String
            Get
                Return ResourceManager.GetString("Extraccion", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Fecha() As String
            Get
                Return ResourceManager.GetString("Fecha", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property FechaEnvio() As String
            Get
                Return ResourceManager.GetString("FechaEnvio", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property FechaFin() As String
            Get
                Return ResourceManager.GetString("FechaFin", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property FechaInicio() As String
            Get
                Return ResourceManager.GetString("FechaInicio", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Gravedad() As String
            Get
                Return ResourceManager.GetString("Gravedad", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property GravedadGrave() As String
            Get
                Return ResourceManager.GetString("GravedadGrave", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property GravedadLeve() As String
            Get
                Return ResourceManager.GetString("GravedadLeve", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property GravedadMedia() As String
            Get
                Return ResourceManager.GetString("GravedadMedia", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property GravedadMuyGrave() As String
            Get
                Return ResourceManager.GetString("GravedadMuyGrave", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property GravedadNinguna() As String
            Get
                Return ResourceManager.GetString("GravedadNinguna", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Hora() As String
            Get
                Return ResourceManager.GetString("Hora", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Importe() As String
            Get
                Return ResourceManager.GetString("Importe", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Infraccion() As String
            Get
                Return ResourceManager.GetString("Infraccion", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Insercion() As String
            Get
                Return ResourceManager.GetString("Insercion", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Km() As String
            Get
                Return ResourceManager.GetString("Km", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property KmFin() As String
            Get
                Return ResourceManager.GetString("KmFin", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property KmInicio() As String
            Get
                Return ResourceManager.GetString("KmInicio", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Limite() As String
            Get
                Return ResourceManager.GetString("Limite", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Manual() As String
            Get
                Return ResourceManager.GetString("Manual", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Nivel() As String
            Get
                Return ResourceManager.GetString("Nivel", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property PaginaDe() As String
            Get
                Return ResourceManager.GetString("PaginaDe", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Pais() As String
            Get
                Return ResourceManager.GetString("Pais", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property PeriodoDesdeHasta() As String
            Get
                Return ResourceManager.GetString("PeriodoDesdeHasta", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ranura() As String
            Get
                Return ResourceManager.GetString("Ranura", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property RegimenConduccion() As String
            Get
                Return ResourceManager.GetString("RegimenConduccion", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property SeccionActividades() As String
            Get
                Return ResourceManager.GetString("SeccionActividades", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property SeccionDias() As String
            Get
                Return ResourceManager.GetString("SeccionDias", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property SeccionFichero() As String
            Get
                Return ResourceManager.GetString("SeccionFichero", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property SeccionInfracciones() As String
            Get
                Return ResourceManager.GetString("SeccionInfracciones", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property SeccionInserciones() As String
            Get
                Return ResourceManager.GetString("SeccionInserciones", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Si() As String
            Get
                Return ResourceManager.GetString("Si", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property SinAvisos() As String
            Get
                Return ResourceManager.GetString("SinAvisos", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property SinDatos() As String
            Get
                Return ResourceManager.GetString("SinDatos", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property SinInfracciones() As String
            Get
                Return ResourceManager.GetString("SinInfracciones", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tarjeta() As String
            Get
                Return ResourceManager.GetString("Tarjeta", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Telefono() As String
            Get
                Return ResourceManager.GetString("Telefono", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tiempo() As String
            Get
                Return ResourceManager.GetString("Tiempo", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property TituloAnalisisConductor() As String
            Get
                Return ResourceManager.GetString("TituloAnalisisConductor", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property TituloAnalisisVehiculo() As String
            Get
                Return ResourceManager.GetString("TituloAnalisisVehiculo", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property TituloContenidoConductor() As String
            Get
                Return ResourceManager.GetString("TituloContenidoConductor", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property TituloContenidoVehiculo() As String
            Get
                Return ResourceManager.GetString("TituloContenidoVehiculo", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property TituloInfraccionesDetalladas() As String
            Get
                Return ResourceManager.GetString("TituloInfraccionesDetalladas", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property TituloInfraccionesPorConductor() As String
            Get
                Return ResourceManager.GetString("TituloInfraccionesPorConductor", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property TituloInfraccionesPorGravedad() As String
            Get
                Return ResourceManager.GetString("TituloInfraccionesPorGravedad", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property TituloVelocidadDetallada() As String
            Get
                Return ResourceManager.GetString("TituloVelocidadDetallada", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Total() As String
            Get
                Return ResourceManager.GetString("Total", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Trabajo() As String
            Get
                Return ResourceManager.GetString("Trabajo", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Valor() As String
            Get
                Return ResourceManager.GetString("Valor", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property Vehiculo() As String
            Get
                Return ResourceManager.GetString("Vehiculo", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property VelocidadMaxima() As String
            Get
                Return ResourceManager.GetString("VelocidadMaxima", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property VelocidadMedia() As String
            Get
                Return ResourceManager.GetString("VelocidadMedia", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property VelocidadMinima() As String
            Get
                Return ResourceManager.GetString("VelocidadMinima", Culture)
            End Get
        End Property

    End Class

End Namespace
