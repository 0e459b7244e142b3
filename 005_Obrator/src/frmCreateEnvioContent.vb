' A modal dialog for composing a message text. The user can insert replacement fields from a grid,
' by double-click or by hotkey. GetCreateText seeds m_text with the incoming text, and only a
' validated OK overwrites it, so cancelling or closing returns the original text. Both the live
' counter and validation measure the text with each field value widened to its MaxLen. Typed
' characters are filtered through SMS.IsValidChar.
Option Strict On
Option Explicit On

Imports DigitalData.Dominio

Public Class frmCreateEnvioContent

#Region " Members "

	Private m_maxContentLen As Integer
	Private m_text As String
	Private m_replacements As ReplacementField.Collection

#End Region

#Region " Creation / destruction "

	''' <summary>
	''' Private, so the form is only created through GetCreateText.
	''' </summary>
	Private Sub New()

		InitializeComponent()

		Me.Size = New Size(630, 375)
		Estil.Form(Me, Estil.eWindowState.SizeLocked)

	End Sub

    Public Shared Function GetCreateText(ByVal _title As String, ByVal _text As String, ByVal _replacements As ReplacementField.Collection, ByVal _maxContentLen As Integer) As String
        Dim _frm As New frmCreateEnvioContent
        _frm.m_maxContentLen = _maxContentLen
        _frm.Text = _title
        ' Must be set before iText.Text, because changing the text raises EditValueChanged, which
        ' reads m_replacements through CurrentLen.
        _frm.m_replacements = _replacements
        _frm.iText.Text = _text
        _frm.m_text = _text
        _frm.DescriptorBindingSource.DataSource = _replacements.Items
        _frm.ShowDialog()
        ' Read before Dispose, and still holding the original text unless OK succeeded.
        Dim _result As String = _frm.m_text
        _frm.Dispose()
        Return _result
    End Function

#End Region

#Region " Private "

	Private Function pGetCreatedText() As String
		Return Me.iText.Text
	End Function

	Private Function pCheckDades() As Boolean

        If Not SMS.CheckContent(Me.iText.Text) Then Return False

		' The limit is the m_maxContentLen the caller passed, the same one the counter shows.
		If Me.CurrentLen > m_maxContentLen Then
			Return False
		End If

		Return True
	End Function

    ''' <summary>
    ''' Counts worst-case length: a field value "[NAME]" with MaxLen 20 becomes 20 spaces, so it
    ''' costs 20 rather than 6.
    ''' </summary>
    Private Function CurrentLen() As Integer
        Dim _txt As String = pGetCreatedText()

        For Each _des As ReplacementField In m_replacements.Items
            _txt = _txt.Replace(_des.Value, New String(Chr(32), _des.MaxLen))
        Next

        Return Me.Len(_txt)
    End Function

    Private Function Len(ByVal _value As String) As Integer
        Dim _len As Integer = 0
        ' An empty string yields 0 without calling SMS.SumaContentLen.
        If _value.Length > 0 Then
            _len = SMS.SumaContentLen(_value)
        End If
        Return _len
    End Function

    Private Sub pInsertContent(ByVal _value As ReplacementField)
        ' Nothing is inserted when no grid row is focused or the result is empty.
        If _value.IsEmpty Then Exit Sub

        Dim _curPos As Integer = iText.SelectionStart

        ' Inserts at the caret without replacing any selected text, then moves the caret to just
        ' after the inserted value.
        iText.Text = iText.Text.Insert(iText.SelectionStart, _value.Value)

        iText.SelectionStart = _curPos + _value.Value.Length
    End Sub

    Private Function pFocusedDescriptor() As ReplacementField
        Dim _obj As Object = gridViewDescriptors.GetFocusedRow()
        If _obj Is Nothing Then Return ReplacementField.Empty

        Return CType(_obj, ReplacementField)
    End Function

#End Region


    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' On failure the dialog stays open so the user can keep editing.
        If Not pCheckDades() Then
            MsgBox(My.Resources.resCreateEnvioContent.ContenidoNoValido)
            Exit Sub
        End If

        m_text = pGetCreatedText()
        Me.Close()

    End Sub

    Private Sub btnKo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKo.Click
        Me.Close()
    End Sub

    Private Sub iText_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles iText.EditValueChanged
        Dim _len = Me.CurrentLen

        Me.iUsedCharacters.Text = String.Format(My.Resources.resCreateEnvioContent.CaracteresUtilizadosFormat, _len, m_maxContentLen)

        If _len > m_maxContentLen Then
            iUsedCharacters.ForeColor = Color.Red
        Else
            iUsedCharacters.ForeColor = Color.Black
        End If
    End Sub

    Private Sub iText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles iText.KeyPress
        If SMS.IsValidChar(e.KeyChar) Then
            Return
        End If

        ' Backspace is let through even when SMS.IsValidChar rejects it; any other rejected key
        ' beeps and is swallowed.
        Select Case Asc(e.KeyChar)
            Case System.Windows.Forms.Keys.Back
                Return
            Case Else
                Beep()
                e.Handled = True
        End Select
    End Sub


    Private Sub iText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles iText.KeyDown
        ' Every key is looked up as a possible hotkey; pInsertContent ignores a lookup that comes
        ' back empty.
        Me.pInsertContent(m_replacements.FindByHotKey(e.KeyData))
    End Sub

    Private Sub btnInsertContent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsertContent.Click
        Me.pInsertContent(pFocusedDescriptor)
    End Sub

    Private Sub gridViewDescriptors_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridViewDescriptors.DoubleClick
        Me.pInsertContent(pFocusedDescriptor)
    End Sub

End Class
