Option Strict On
Option Explicit On


Namespace My
    
    Partial Friend NotInheritable Class MySettings
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DEFAULT_ReglamentoCEE")>  _
        Public Property BaremoSancionador() As Global.DigitalRules.eBaremoSancionador
            Get
                Return CType(Me("BaremoSancionador"),Global.DigitalRules.eBaremoSancionador)
            End Get
            Set
                Me("BaremoSancionador") = value
            End Set
        End Property
    End Class
End Namespace
