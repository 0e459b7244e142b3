' Builds the driver detail form through two shared factories, one for editing by id and one for
' creating with a card type, and sets its screen size, position, look and input length limits.
Partial Public Class mantConductoresDetalle
    Inherits DevExpress.XtraEditors.XtraForm


#Region " Load "

    Public ReadOnly Property TargetId() As Integer
        Get
            Return m_TargetId
        End Get
    End Property

    Public Shared Function GetFormToEditDriver(ByVal id As Integer) As mantConductoresDetalle
        ' Declared without a value, so the constructor gets an empty card type and only the id.
        Dim cardType As Nullable(Of mantConductoresSeleccionTipo.CardTypes)
        Return New mantConductoresDetalle(id, cardType)
    End Function

    Public Shared Function GetFormToCreateDriver(ByVal cardType As mantConductoresSeleccionTipo.CardTypes) As mantConductoresDetalle
        ' Left empty, so the constructor gets no id, only the chosen card type.
        Dim id As Nullable(Of Integer)
        Return New mantConductoresDetalle(id, cardType)
    End Function

    Private Sub DefineScreen()
        Estil.FormObsolete(Me, False, True)
        Estil.Look(mDefaultLookAndFeel)
        Me.Size = New Size(604, 660)
        Me.StartPosition = FormStartPosition.CenterScreen
        ' These limits cap how many characters each field accepts while typing.
        iCodigoExterno.Properties.MaxLength = 10
        iFirstNames.Properties.MaxLength = 35
        iCorreoE.Properties.MaxLength = 100
        iCardNumber.Properties.MaxLength = 14
        iSurname.Properties.MaxLength = 35
        iTelefono.Properties.MaxLength = 9
        iNAfiliacio.Properties.MaxLength = 20
    End Sub

#End Region


End Class
