Option Strict On
Option Explicit On

Namespace My.Resources
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Reglamento561
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DigitalRules.Reglamento561", GetType(Reglamento561).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to El conductor o conductores dispondrán de un tiempo de descanso mínimo de once horas consecutivas en cada período de 24 horas. Sin embargo, en cada período de 24 horas, el tiempo de descanso podrá reducirse a un mínimo de nueve horas consecutivas un máximo de tres veces entre dos semanas consecutivas.
        '''
        '''Cualquier reducción del tiempo de descanso diario deberá compensarse con un tiempo de descanso equivalente acumulado, antes del final de la tercera semana siguiente a la semana en cuestión.
        '''
        '''El tiempo transcurrido en el transbordador o en el tren no computará como tiempo de [rest of string was truncated]&quot;;.
        '''</summary>
        Friend Shared ReadOnly Property Articulo_15() As String
            Get
                Return ResourceManager.GetString("Articulo_15", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Una semana de descanso semanal regular o una semana de descanso semanal reducida, de al menos 24 horas de duración o
        '''  Dos semanas de descanso semanal reducidas, de al menos 24 horas de duración, consecutivas: el descanso semanal siguiente comenzará en un plazo de seis veces 24 horas tras el final del descanso semanal anterior. En el caso de dos semanas consecutivas, el descanso semanal siguiente será una semana de descanso semanal regular;
        '''
        '''Las semanas de descanso semanal reducida que tengan una duración de 24 a 45 horas deberán compensarse con un descanso equivalente, que deberá tomarse en bloque antes del final de la tercera semana siguiente.
        '''
        '''Las semanas de descanso semanal reducida que tengan una duración de menos de 24 horas deberán compensarse con un descanso equivalente correspondiente al período de no descanso, que deberá tomarse en bloque antes del final de la tercera semana siguiente.
        '''</summary>
        Friend Shared ReadOnly Property Articulo_4_g() As String
            Get
                Return ResourceManager.GetString("Articulo_4_g", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Cualquier período de conducción se compondrá de conducción continuada durante 4 horas y media en total como máximo, seguidas de un descanso ininterrumpido de al menos 45 minutos, salvo si comienza uno de los descansos diarios o semanales..
        '''</summary>
        Friend Shared ReadOnly Property Articulo_4_h() As String
            Get
                Return ResourceManager.GetString("Articulo_4_h", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Se entenderá por &quot;tiempo de trabajo&quot; el tiempo que transcurra entre el comienzo y el final del trabajo, durante el cual el conductor permanezca al servicio de su empresa, salvo las pausas y períodos de descanso efectivo, excepto el tiempo situado entre el comienzo y el final del trabajo en que el conductor esté en un ferry o un tren, y podrá incluir también:
        '''
        '''1. Todo el trabajo efectivo por cuenta de cualquier empresa, incluidas la conducción y las operaciones de carga y descarga, la asistencia al conductor durante la operación de subir y salir del vehículo, los trabajos de limpieza y mantenimiento, así como todo el trabajo de reparación o supervisión de tales operaciones.
        '''
        '''2. Todo el cuidado, mantenimiento y controles del vehículo.
        '''
        '''3. Todas las otras tareas con el fin de garantizar la seguridad del vehículo o de su carga o de los pasajeros, o el cumplimiento de las obligaciones jurídicas o reglamentarias directamente relacionadas con un trabajo determinado en curso. Como tales se considerarán, entre otras: el control de la carga y la descarga, las formalidades administrativas relativas al vehículo, a la carga, a los pasajeros, la inspección de policía, etc..
        '''</summary>
        Friend Shared ReadOnly Property Articulo_4_o() As String
            Get
                Return ResourceManager.GetString("Articulo_4_o", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Después de cuatro horas y media de conducción, el conductor hará un descanso ininterrumpido de al menos 45 minutos, salvo si comienza uno de sus descansos diarios o semanales. Estos períodos de descanso ininterrumpido de al menos 45 minutos no podrán ser reemplazados por períodos de descanso o pausas equivalentes.
        '''
        '''Alternativamente, tras un período ininterrumpido de calendario de cuatro horas y media de conducción, el conductor deberá hacer una pausa de al menos 45 minutos. Esta pausa podrá sustituirse por pausas de al menos 15 minutos cada una, intercaladas en el período ininterrumpido de calend [rest of string was truncated]&quot;;.
        '''</summary>
        Friend Shared ReadOnly Property Articulo_6_1() As String
            Get
                Return ResourceManager.GetString("Articulo_6_1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Las interrupciones que se programen fuera de las pausas y períodos de descanso serán consideradas &quot;tiempo de trabajo&quot;.
        '''</summary>
        Friend Shared ReadOnly Property Articulo_6_2() As String
            Get
                Return ResourceManager.GetString("Articulo_6_2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to El tiempo dedicado a ambos viajes, al igual que las interrupciones, será considerado &quot;tiempo de trabajo&quot;.
        '''</summary>
        Friend Shared ReadOnly Property Articulo_6_3() As String
            Get
                Return ResourceManager.GetString("Articulo_6_3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Sin perjuicio de lo dispuesto en el artículo 6, apartados 2 a 7, del presente Reglamento, los conductores estarán también obligados a tomar un nuevo descanso diario después de alcanzado el tiempo de conducción total máximo diario..
        '''</summary>
        Friend Shared ReadOnly Property Articulo_7() As String
            Get
                Return ResourceManager.GetString("Articulo_7", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Los registros deberán poder detectar los intentos de modificación fraudulenta..
        '''</summary>
        Friend Shared ReadOnly Property Articulo_8_2() As String
            Get
                Return ResourceManager.GetString("Articulo_8_2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Cuando un vehículo esté equipado de aparatos de control analógicos o digitales, el titular de la tarjeta tiene la obligación de asegurarse de que el conductor inserta su tarjeta al inicio de cuatro veces y media durante un período de conducción y extrae su tarjeta al final de la misma, siempre que el conductor no esté sobre un ferry o un tren. Sin embargo, si hay varios conductores en el vehículo, cada uno de ellos deberá insertar su tarjeta durante todo el tiempo que conduzca (incluyen [rest of string was truncated]&quot;;.
        '''</summary>
        Friend Shared ReadOnly Property Articulo_8_4() As String
            Get
                Return ResourceManager.GetString("Articulo_8_4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Ningún vehículo equipado de un aparato de control analógico o digital saldrá de viaje sin que el conductor que haga funcionar el aparato esté en posesión de una tarjeta a su nombre expedida de conformidad con el presente Reglamento..
        '''</summary>
        Friend Shared ReadOnly Property Articulo_8_5() As String
            Get
                Return ResourceManager.GetString("Articulo_8_5", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Con el fin de comprobar el funcionamiento del aparato de control y de detectar posibles violaciones de los artículos 5 a 15, los conductores estarán obligados a facilitar una lista de las tarjetas que hayan utilizado y sus firmas, así como a mostrar, cuando lo exija el agente de control, cualquier hoja del disco o impresiones del período en que hayan estado conduciendo, sacadas con anterioridad al control y lo ocurrido durante el día en curso..
        '''</summary>
        Friend Shared ReadOnly Property Articulo_8_6() As String
            Get
                Return ResourceManager.GetString("Articulo_8_6", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
