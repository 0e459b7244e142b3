' Provides the strings of the DigitalData.Validation resource set as shared properties, using the
' same pattern as the Errors resource class. A manager is created on first access, and a shared
' Culture is consulted by every lookup. Format helpers insert one argument into an entry's {0}
' placeholder. Culture left as Nothing defers lookups to the current UI culture.
Imports System.Globalization
Namespace My.Resources

    <System.CodeDom.Compiler.GeneratedCodeAttribute("DMKSoftware.CodeGenerators.Tools.StronglyTypedResourceBuilderEx", "2.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Public NotInheritable Class Validation

        Private Shared _resourceManager As System.Resources.ResourceManager

        Private Shared _resourceCulture As System.Globalization.CultureInfo

        Private Sub New()
        End Sub

        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As System.Resources.ResourceManager
            Get
                ' Created once with base name DigitalData.Validation from this assembly; later
                ' calls reuse the cached instance.
                If Object.ReferenceEquals(Validation._resourceManager, Nothing) Then
                    Dim temp As System.Resources.ResourceManager = New System.Resources.ResourceManager("DigitalData.Validation", GetType(Validation).Assembly)
                    Validation._resourceManager = temp
                End If
                Return Validation._resourceManager
            End Get
        End Property

        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As System.Globalization.CultureInfo
            Get
                Return Validation._resourceCulture
            End Get
            Set(ByVal value As System.Globalization.CultureInfo)
                ' Shared setting: changing it affects the text every caller receives from then on.
                Validation._resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property Empty() As String
            Get
                Return Validation.ResourceManager.GetString("Empty", Validation._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property GenericError() As String
            Get
                Return Validation.ResourceManager.GetString("GenericError", Validation._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LessOrEqualThan() As String
            Get
                Return Validation.ResourceManager.GetString("LessOrEqualThan", Validation._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property MoreOrEqualThan() As String
            Get
                Return Validation.ResourceManager.GetString("MoreOrEqualThan", Validation._resourceCulture)
            End Get
        End Property

        Public Shared Function LessOrEqualThanFormat(ByVal arg0 As Object) As String

            ' Formats the LessOrEqualThan entry with arg0 as {0}, using the shared culture as
            ' format provider, so numbers and dates in arg0 follow that culture; a missing entry
            ' makes String.Format throw ArgumentNullException.
            Return String.Format(Validation._resourceCulture, Validation.LessOrEqualThan, New Object(0) {arg0})

        End Function

        Public Shared Function MoreOrEqualThanFormat(ByVal arg0 As Object) As String

            ' Mirror of LessOrEqualThanFormat over the MoreOrEqualThan entry; the one-element
            ' array means a template using {1} throws FormatException.
            Return String.Format(Validation._resourceCulture, Validation.MoreOrEqualThan, New Object(0) {arg0})

        End Function

    End Class

End Namespace
