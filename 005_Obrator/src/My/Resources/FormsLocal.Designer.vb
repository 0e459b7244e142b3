Option Compare Text
Option Strict On
Option Explicit On


Namespace My.Resources

    '''<summary>
    '''  Classe de recurs fortament tipat per a buscar cadenes traduïdes, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("DMKSoftware.CodeGenerators.Tools.StronglyTypedResourceBuilderEx", "2.0.0.0")> _
    Public NotInheritable Class FormsLocal

        Private Shared _resourceManager As Global.System.Resources.ResourceManager

        Private Shared _resourceCulture As Global.System.Globalization.CultureInfo

        Private Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Retorna la instància de ResourceManager en memòria cau utilitzada per aquesta classe.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(_resourceManager, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.FormsLocal", GetType(FormsLocal).Assembly)
                    _resourceManager = temp
                End If
                Return _resourceManager
            End Get
        End Property

        '''<summary>
        '''  Reemplaça la propietat CurrentUICulture del thread actual per a totes
        '''  les cerques de recursos que utilitzen aquesta classe de recursos fortament tipats.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return _resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                _resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property fileNotCopied() As String
            Get
                Return ResourceManager.GetString("fileNotCopied", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property folderNotCreated() As String
            Get
                Return ResourceManager.GetString("folderNotCreated", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property masterFitxerConte() As String
            Get
                Return ResourceManager.GetString("masterFitxerConte", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property masterFitxerTrans() As String
            Get
                Return ResourceManager.GetString("masterFitxerTrans", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property modifFLO_OK() As String
            Get
                Return ResourceManager.GetString("modifFLO_OK", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property modifVEH_OK() As String
            Get
                Return ResourceManager.GetString("modifVEH_OK", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property modifXOF_OK() As String
            Get
                Return ResourceManager.GetString("modifXOF_OK", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msgCopyDBNotFound() As String
            Get
                Return ResourceManager.GetString("msgCopyDBNotFound", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property resumDiscs() As String
            Get
                Return ResourceManager.GetString("resumDiscs", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property resumDiscDetallActivitat() As String
            Get
                Return ResourceManager.GetString("resumDiscDetallActivitat", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property searchFolderExport() As String
            Get
                Return ResourceManager.GetString("searchFolderExport", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property totalConductor() As String
            Get
                Return ResourceManager.GetString("totalConductor", _resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property totalVehicle() As String
            Get
                Return ResourceManager.GetString("totalVehicle", _resourceCulture)
            End Get
        End Property

        Public Shared Function masterFitxerConteFormat(ByVal arg0 As Object, ByVal arg1 As Object, ByVal arg2 As Object) As String
            Return String.Format(_resourceCulture, masterFitxerConte, arg0, arg1, arg2)
        End Function

        Public Shared Function masterFitxerTransFormat(ByVal arg0 As Object, ByVal arg1 As Object, ByVal arg2 As Object) As String
            Return String.Format(_resourceCulture, masterFitxerTrans, arg0, arg1, arg2)
        End Function

        Public Shared Function resumDiscsFormat(ByVal arg0 As Object, ByVal arg1 As Object) As String
            Return String.Format(_resourceCulture, resumDiscs, arg0, arg1)
        End Function

        Public Shared Function totalConductorFormat(ByVal arg0 As Object, ByVal arg1 As Object) As String
            Return String.Format(_resourceCulture, totalConductor, arg0, arg1)
        End Function

        Public Shared Function totalVehicleFormat(ByVal arg0 As Object, ByVal arg1 As Object) As String
            Return String.Format(_resourceCulture, totalVehicle, arg0, arg1)
        End Function
    End Class
End Namespace
