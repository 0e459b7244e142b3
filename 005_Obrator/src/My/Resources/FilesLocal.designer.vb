Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  Classe de recurs fortament tipat per cercar cadenes traduïdes, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class FilesLocal

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Retorna la instància de ResourceManager usada per aquesta classe.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.FilesLocal", GetType(FilesLocal).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Substitueix la propietat CurrentUICulture del thread actual per a totes les
        '''  cerques de recursos que utilitzin aquesta classe de recurs fortament tipat.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Cerca una cadena traduïda similar a No es posible copiar el documento seleccionado.
        '''</summary>
        Friend Shared ReadOnly Property copyError() As String
            Get
                Return ResourceManager.GetString("copyError", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Cerca una cadena traduïda similar a S&apos;ha de canviar el nom del document ja que el fitxer ja existeix.
        '''</summary>
        Friend Shared ReadOnly Property fileExist() As String
            Get
                Return ResourceManager.GetString("fileExist", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Cerca una cadena traduïda similar a El Path no és vàlid.
        '''</summary>
        Friend Shared ReadOnly Property folderError() As String
            Get
                Return ResourceManager.GetString("folderError", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Cerca una cadena traduïda similar a El path {0} no és vàlid..
        '''</summary>
        Friend Shared ReadOnly Property folderErrorFormat() As String
            Get
                Return ResourceManager.GetString("folderErrorFormat", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
