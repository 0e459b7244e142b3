' Lets the user enter or download a 20-character license key, split across four text boxes, and
' checks it against the hardware id stored in settings. Load first confirms the stored id with
' HardwareID and closes the form if that fails; otherwise pDefineScreen fills the info labels,
' loads the saved key into the boxes and validates it. Each box edit rebuilds m_license through
' pActiveLicense, which enables OK and shows the expiry date. OK saves the key to settings and
' sets IsLicensed. Text comparison mode makes string equality, such as the "$COMMERR$" check,
' ignore case.
Option Compare Text

Imports Ixtavex.Security
Imports Ixtavex.DB
Imports Obrator.AppSettings
Imports Ixtavex.Common

Public Class frmGestorLicencias

#Region "Declarations"

    Public ProductID As String = String.Empty

    Private m_isLicensed As Boolean = False
    Private m_license As License = Nothing
    Private newLicense As Boolean = False
    Private textLicense As String = String.Empty

    ''' <summary>
    ''' Set to True only by btnOk_Click after a valid license has been saved, so callers can read it
    ''' once the form closes.
    ''' </summary>
    Public Property IsLicensed() As Boolean
        Get
            Return Me.m_isLicensed
        End Get
        Set(ByVal value As Boolean)
            m_isLicensed = value
        End Set
    End Property


#End Region

#Region "Form Events"
    Private Sub FrmLicense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps the label's design-time text as the prefix for the expiry date, before
        ' pActiveLicense overwrites the label.
        textLicense = lblCaduca.Text
        ProductID = My.Settings.HardwareId
        If HardwareID.IsValidateInThisComputer("DPC", My.Settings.HardwareId) = False Then
            MsgBox(My.Resources.GestorLlicenciesLocal.LlicenciaError, MsgBoxStyle.Critical)
            Me.Close()
            ' Leaving here skips pDefineScreen, so the closing form never builds a License from
            ' the boxes.
            Exit Sub
        End If
        pDefineScreen()
    End Sub

    Private Sub pDefineScreen()

        'Posar el titol en funció del tipus de bd carregada
        If App.GetInstance.IsDBConnected Then
            Dim ss As String
            Select Case My.Settings.ConnectionType
                Case eConnectionType.MsAccess
                    lblDb.Text = "MsAccess ( " + My.Settings.DatabaseName + " )"
                Case eConnectionType.MsSqlServer
                    ' IIf returns Object, hence ToString; integrated security shows "Windows",
                    ' otherwise "SQL".
                    ss = IIf(My.Settings.IntegratedSecuritySSPI = True, "Windows", "SQL").ToString
                    lblDb.Text = "SQL Server ( Server: " + My.Settings.ServerName + ", Database: " + My.Settings.DatabaseNameSQL _
                        + ", Security: " + ss + " )"
                Case eConnectionType.MySql, eConnectionType.MyOdbc
                    lblDb.Text = "MySQL ( Server: " + My.Settings.ServerName + ", Database: " + My.Settings.DatabaseNameSQL + " )"
            End Select
        Else
            lblDb.Text = My.Resources.GestorLlicenciesLocal.ConexioNo
        End If
        lblCopyRight.Text = "(©) Sollenex 2006-" & WebComm.GetCurrentDate.Year

        lblPath.Text = System.Windows.Forms.Application.StartupPath
        lblVersionNumber.Text = "v" & My.Application.Info.Version.ToString

        lblProductID.Text = HardwareID.GetVisualHardwareID(ProductID)
        ' Filling the boxes fires their TextChanged handlers, so pActiveLicense already runs here;
        ' the explicit call after it covers a saved key whose length is not 20, which leaves the
        ' boxes untouched.
        pSetVisualLicense(My.Settings.FileLicense)
        pActiveLicense()
    End Sub
#End Region

#Region "Buttons"

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnCaptureLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCaptureAuto.Click
        Me.Cursor = Cursors.WaitCursor
        Dim sLicense As String = WebComm.GetLicenseNumber(My.Settings.HardwareId)

        If sLicense = "$COMMERR$" Then
            MsgBox(My.Resources.GestorLlicenciesLocal.ConnexioError, MsgBoxStyle.Critical)
            ' The button stays disabled for the rest of this form's life, so the download cannot
            ' be retried until the form is reopened.
            btnCaptureAuto.Enabled = False
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' An empty or wrongly sized reply leaves the boxes as they were, because pSetVisualLicense
        ' only accepts exactly 20 characters.
        pSetVisualLicense(sLicense)

        If sLicense = String.Empty Then
            MsgBox(My.Resources.GestorLlicenciesLocal.LlicenciaNohies, MsgBoxStyle.Exclamation)
        Else
            newLicense = True
            pActiveLicense()
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' OK is enabled only while the key is valid, so m_license has already been built by
        ' pActiveLicense here.
        If m_license.IsValidate Then
            ' An expired key is still saved after the warning; only an invalid one is rejected.
            If m_license.IsExpiredToday(Now) Then
                MsgBox(My.Resources.GestorLlicenciesLocal.LlicenciaCaducada, MsgBoxStyle.Critical)
            End If
            My.Settings.HardwareId = ProductID
            My.Settings.CreateDate = Now
            My.Settings.FileLicense = m_license.LicenseNumber
            My.Settings.Save()
            m_isLicensed = True
        End If
    End Sub

#End Region

#Region "TextBox Events"
    Private Sub txtLicense1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLicense1.TextChanged
        newLicense = True
        txtLicense1.BackColor = Color.White
        pActiveLicense()
    End Sub


    Private Sub txtLicense2_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLicense2.TextChanged

        newLicense = True
        txtLicense2.BackColor = Color.White
        pActiveLicense()
    End Sub

    Private Sub txtLicense3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLicense3.TextChanged

        newLicense = True
        txtLicense3.BackColor = Color.White
        pActiveLicense()
    End Sub

    Private Sub txtLicense4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLicense4.TextChanged

        newLicense = True
        txtLicense4.BackColor = Color.White
        pActiveLicense()
    End Sub
#End Region

#Region "Private"

    Private Sub pActiveLicense()
        ' Static, so it keeps its value between calls and the expiry label is filled once unless a
        ' new key arrives.
        Static notyet As Boolean = False
        Dim strLicence As String
        'used to track if the license is ok is already
        'validate so that we dont want to disturb the user again by
        ' popup it again and even display it again.
        strLicence = txtLicense1.Text.ToUpper.Trim + _
                     txtLicense2.Text.ToUpper.Trim + _
                     txtLicense3.Text.ToUpper.Trim + _
                     txtLicense4.Text.ToUpper.Trim

        m_license = New License(My.Settings.HardwareId, strLicence)

        btnOk.Enabled = m_license.IsValidate
        lblCaduca.Visible = m_license.IsValidate

        If m_license.IsValidate Then

            txtLicense1.BackColor = Color.Gold
            txtLicense2.BackColor = Color.Gold
            txtLicense3.BackColor = Color.Gold
            txtLicense4.BackColor = Color.Gold


            If notyet = False Or newLicense = True Then
                lblCaduca.Text = textLicense & " " & m_license.ExpireDate.ToString("dd/MM/yyyy")
                'set the color of the label depends on the days term close
                Dim days As Integer = m_license.GetNearExpire(Now)
                ' The day count from GetNearExpire picks the colour: 5 gives red, 10 gives orange,
                ' 20 gives gray.
                If days < 7 Then
                    lblCaduca.ForeColor = Color.Red
                ElseIf days < 15 Then
                    lblCaduca.ForeColor = Color.Orange
                Else
                    lblCaduca.ForeColor = Color.DimGray
                End If
                notyet = True
            End If
        End If
        ' Cleared on every call, so only the next edit or download counts as a new license.
        newLicense = False
    End Sub

    Private Sub pSetVisualLicense(ByVal sNumber As String)
        ' For "ABCDE12345FGHIJ67890" the boxes get "ABCDE", "12345", "FGHIJ" and "67890"; each
        ' assignment fires that box's TextChanged handler, so the key is re-checked while partly
        ' filled.
        If sNumber.Length = 20 Then
            txtLicense1.Text = sNumber.Substring(0, 5)
            txtLicense2.Text = sNumber.Substring(5, 5)
            txtLicense3.Text = sNumber.Substring(10, 5)
            txtLicense4.Text = sNumber.Substring(15, 5)
        End If
    End Sub
#End Region

End Class
