Imports DigitalData.Reports


''' <summary>
''' Fills DevExpress image combos with drivers read into one shared collection; every public
''' overload narrows to FillComboWithValue, which first reads and then lists, and getXofers returns
''' that same collection.
''' </summary>
Public Class Xofer

    ''' <summary>
    ''' Shared and overwritten by every read; combos and getXofers use the last collection read.
    ''' </summary>
    Private Shared m_xofers As XoferCollection
    Public Const TODOS As Integer = -1

    ''' <summary>
    ''' Reads active drivers only. Without a database connection the previous collection, or
    ''' Nothing, is returned.
    ''' </summary>
    Public Shared Function getXofers() As XoferCollection
        ReadXofers(DigitalData.Dominio.Contacto.TODOS, DigitalData.Dominio.Flota.TODAS, False)
        Return m_xofers
    End Function
    Public Shared Function getXofers(ByVal _flota As DigitalData.Dominio.Flota) As XoferCollection
        ReadXofers(DigitalData.Dominio.Contacto.TODOS, _flota, False)
        Return m_xofers
    End Function

    Private Shared Sub ReadXofers(ByVal _responsable As DigitalData.Dominio.Contacto,
                                  ByVal _flota As DigitalData.Dominio.Flota,
                                  ByVal verTodos As Boolean)

        Dim myApp As App = App.GetInstance
        ' Without a connection m_xofers keeps its previous value, so a combo may be filled from an
        ' earlier read.
        If Not myApp.IsDBConnected Then Exit Sub

        ' The combo callers pass their show-inactive flag here, so True reads every situation and
        ' False only active drivers; the last DoRead argument also flips between the two calls.
        If verTodos Then
            m_xofers = XoferCollection.DoRead(myApp.User, eActualSituation.Todos, _responsable, _flota, False)
        Else
            m_xofers = XoferCollection.DoRead(myApp.User, eActualSituation.Activos, _responsable, _flota, True)
        End If
    End Sub

    Public Enum Xofer_Tag
        Todos
        Ninguno
        Nada
    End Enum

    Public Shared Sub FillCombo(ByVal myCombo As DevExpress.XtraEditors.ImageComboBoxEdit)
        Xofer.FillComboWithNames(myCombo, DigitalData.Dominio.Flota.TODAS, True, Xofer_Tag.Todos)
    End Sub
    Public Shared Sub FillComboName(ByVal myCombo As DevExpress.XtraEditors.ImageComboBoxEdit, ByVal visualizarInactivos As Boolean)
        Xofer.FillComboWithNames(myCombo, DigitalData.Dominio.Flota.TODAS, visualizarInactivos, Xofer_Tag.Todos)
    End Sub

    Public Shared Sub FillComboCardNumber(ByVal myCombo As DevExpress.XtraEditors.ImageComboBoxEdit, ByVal visualizarInactivos As Boolean)
        ' Same path as the name combos, but the item text is the card number instead of the name.
        Xofer.FillComboWithCardNumbers(myCombo, DigitalData.Dominio.Flota.TODAS, visualizarInactivos, Xofer_Tag.Todos)
    End Sub

    Public Shared Sub FillComboName(ByVal myCombo As DevExpress.XtraEditors.ImageComboBoxEdit, ByVal myFlota As DigitalData.Dominio.Flota, ByVal visualizarInactivos As Boolean, ByVal tag As Xofer_Tag)
        Xofer.FillComboWithNames(myCombo, myFlota, visualizarInactivos, tag)
    End Sub

    Public Shared Sub FillComboName(ByVal _ctl As DevExpress.XtraEditors.ImageComboBoxEdit, ByVal _flota As DigitalData.Dominio.Flota, ByVal _visualizarInactivos As Boolean)
        FillComboName(_ctl, Nothing, _flota, _visualizarInactivos)
    End Sub

    Public Shared Sub FillComboName(ByVal _ctl As DevExpress.XtraEditors.ImageComboBoxEdit, ByVal _responsable As DigitalData.Dominio.Contacto, ByVal _flota As DigitalData.Dominio.Flota, ByVal _visualizarInactivos As Boolean)
        FillComboName(_ctl, _responsable, _flota, _visualizarInactivos, True)
    End Sub

    Public Shared Sub FillComboName(ByVal _ctl As DevExpress.XtraEditors.ImageComboBoxEdit, ByVal _flota As DigitalData.Dominio.Flota, ByVal _visualizarInactivos As Boolean, ByVal _visualitzarTodos As Boolean)
        FillComboName(_ctl, Nothing, _flota, _visualizarInactivos, _visualitzarTodos)
    End Sub

    ''' <summary>
    ''' _visualitzarTodos only chooses the first item's label; both labels carry the value -1.
    ''' </summary>
    Public Shared Sub FillComboName(ByVal _ctl As DevExpress.XtraEditors.ImageComboBoxEdit, ByVal _responsable As DigitalData.Dominio.Contacto, ByVal _flota As DigitalData.Dominio.Flota, ByVal _visualizarInactivos As Boolean, ByVal _visualitzarTodos As Boolean)
        If _visualitzarTodos Then
            FillComboWithNames(_ctl, _responsable, _flota, _visualizarInactivos, Xofer_Tag.Todos)
        Else
            FillComboWithNames(_ctl, _responsable, _flota, _visualizarInactivos, Xofer_Tag.Ninguno)
        End If

    End Sub


    Public Shared Sub FillComboName(ByVal myCombo As DevExpress.XtraEditors.ImageComboBoxEdit, ByVal myFlota As DigitalData.Dominio.Flota)
        Xofer.FillComboWithNames(myCombo, myFlota, True, Xofer_Tag.Todos)
    End Sub

    Private Shared Sub FillComboWithNames(ByVal _ctl As DevExpress.XtraEditors.ImageComboBoxEdit, ByVal _flota As DigitalData.Dominio.Flota, ByVal _visualizarInactivos As Boolean, ByVal _tag As Xofer_Tag)
        FillComboWithNames(_ctl, Nothing, _flota, _visualizarInactivos, _tag)
    End Sub

    Private Shared Sub FillComboWithNames(ByVal _ctl As DevExpress.XtraEditors.ImageComboBoxEdit, ByVal _responsable As DigitalData.Dominio.Contacto, ByVal _flota As DigitalData.Dominio.Flota, ByVal _visualizarInactivos As Boolean, ByVal _tag As Xofer_Tag)
        ' True selects LargeName as the item text.
        FillComboWithValue(_ctl, _responsable, _flota, _visualizarInactivos, True, _tag)
    End Sub


    Private Shared Sub FillComboWithCardNumbers(ByVal myCombo As DevExpress.XtraEditors.ImageComboBoxEdit, ByVal _flota As DigitalData.Dominio.Flota, ByVal visualizarInactivos As Boolean, ByVal tag As Xofer_Tag)
        ' False selects CardNumber14 as the item text, and no responsible contact is passed.
        FillComboWithValue(myCombo, Nothing, _flota, visualizarInactivos, False, tag)
    End Sub


    ''' <summary>
    ''' Item text is LargeName or CardNumber14, chosen by _devolverNombreConductor; the value is
    ''' always the driver id. The first item is preselected, which is the -1 row unless the tag is
    ''' Nada.
    ''' </summary>
    Private Shared Sub FillComboWithValue(ByVal _ctl As DevExpress.XtraEditors.ImageComboBoxEdit,
                                          ByVal _responsable As DigitalData.Dominio.Contacto,
                                          ByVal _flota As DigitalData.Dominio.Flota,
                                          ByVal _visualizarInactivos As Boolean,
                                          ByVal _devolverNombreConductor As Boolean,
                                          ByVal _tag As Xofer_Tag)

        ' The read comes first because the loop below lists m_xofers, not a local result; when
        ' offline, that collection is the one left by an earlier read.
        ReadXofers(_responsable, _flota, _visualizarInactivos)

        Dim imageCollection As DevExpress.XtraEditors.Controls.ImageComboBoxItemCollection = _ctl.Properties.Items
        imageCollection.BeginUpdate()
        ' Clear runs inside the update batch, so the control redraws once for the clear and the
        ' refill together.
        imageCollection.Clear()

        Select Case _tag
            Case Xofer_Tag.Todos
                imageCollection.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(My.Resources.ObratorLocal.Todos, Xofer.TODOS, 0))
            Case Xofer_Tag.Ninguno
                imageCollection.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(My.Resources.ObratorLocal.Ninguno, Xofer.TODOS, 0))
        End Select

        Try
            ' With no collection only the tag item, if any, remains.
            If m_xofers Is Nothing Then Exit Try

            ' Items keep the order of the collection; for example, Ninguno with drivers A and B
            ' gives Ninguno(-1), A(id), B(id), and index 0 then selects -1.
            For Each myXofer As DigitalData.Reports.Xofer In m_xofers

                If _devolverNombreConductor Then
                    imageCollection.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(myXofer.LargeName, myXofer.Id, 0))
                Else
                    imageCollection.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(myXofer.CardNumber14, myXofer.Id, 0))
                End If

            Next

        Finally
            ' EndUpdate sits in Finally, so a failure while listing still closes the batch before
            ' the exception propagates.
            imageCollection.EndUpdate()
        End Try

        ' Twenty rows are shown before the dropdown scrolls, the same as in the vehicle combo.
        _ctl.Properties.DropDownRows = 20
        _ctl.SelectedIndex = 0
    End Sub


End Class
