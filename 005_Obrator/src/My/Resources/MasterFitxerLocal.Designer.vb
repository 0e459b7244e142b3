Option Compare Text
Option Strict On
Option Explicit On


Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class MasterFitxerLocal

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '<summary>
        '  Retorna la instància de ResourceManager en memòria cau utilitzada per aquesta classe.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.MasterFitxerLocal", GetType(MasterFitxerLocal).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '<summary>
        '  Reemplaça la propietat CurrentUICulture del thread actual per a totes
        '  les cerques de recursos que utilitzen aquesta classe de recursos fortament tipats.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property msgAtention() As String
            Get
                Return ResourceManager.GetString("msgAtention", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgBadFile() As String
            Get
                Return ResourceManager.GetString("msgBadFile", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgContentError() As String
            Get
                Return ResourceManager.GetString("msgContentError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgCustodiaOK() As String
            Get
                Return ResourceManager.GetString("msgCustodiaOK", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgDesintegError() As String
            Get
                Return ResourceManager.GetString("msgDesintegError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgDesintegOK() As String
            Get
                Return ResourceManager.GetString("msgDesintegOK", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgDesintegOKMulti() As String
            Get
                Return ResourceManager.GetString("msgDesintegOKMulti", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgDontKnowFile() As String
            Get
                Return ResourceManager.GetString("msgDontKnowFile", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEnvioObratorWebOK() As String
            Get
                Return ResourceManager.GetString("msgEnvioObratorWebOK", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEnvioServidorRemotOK() As String
            Get
                Return ResourceManager.GetString("msgEnvioServidorRemotOK", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgExportError() As String
            Get
                Return ResourceManager.GetString("msgExportError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgExportFileNotFound() As String
            Get
                Return ResourceManager.GetString("msgExportFileNotFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgExportOK() As String
            Get
                Return ResourceManager.GetString("msgExportOK", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgFicheroYaIntegrado() As String
            Get
                Return ResourceManager.GetString("msgFicheroYaIntegrado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgFileNotFound() As String
            Get
                Return ResourceManager.GetString("msgFileNotFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgFileNotList() As String
            Get
                Return ResourceManager.GetString("msgFileNotList", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgIntegraOK() As String
            Get
                Return ResourceManager.GetString("msgIntegraOK", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgManyCompanyLock() As String
            Get
                Return ResourceManager.GetString("msgManyCompanyLock", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgNoInDB() As String
            Get
                Return ResourceManager.GetString("msgNoInDB", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgNoInfo() As String
            Get
                Return ResourceManager.GetString("msgNoInfo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgNoneCompanyLock() As String
            Get
                Return ResourceManager.GetString("msgNoneCompanyLock", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgNotDel() As String
            Get
                Return ResourceManager.GetString("msgNotDel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgOK() As String
            Get
                Return ResourceManager.GetString("msgOK", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgReintegError() As String
            Get
                Return ResourceManager.GetString("msgReintegError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgReintegOK() As String
            Get
                Return ResourceManager.GetString("msgReintegOK", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgUnlockedCompanyLock() As String
            Get
                Return ResourceManager.GetString("msgUnlockedCompanyLock", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgUserCancel() As String
            Get
                Return ResourceManager.GetString("msgUserCancel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property questWantDel() As String
            Get
                Return ResourceManager.GetString("questWantDel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property radioCreacion() As String
            Get
                Return ResourceManager.GetString("radioCreacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property radioDatos() As String
            Get
                Return ResourceManager.GetString("radioDatos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property radioIntegracion() As String
            Get
                Return ResourceManager.GetString("radioIntegracion", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
