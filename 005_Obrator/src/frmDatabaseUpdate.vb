' Shows a topmost window that upgrades the database from the current to the required version
' without blocking the UI. Loading the form starts BackgroundWorker1, whose DoWork builds a
' DigitalData.Migration from UserInfo and the two versions and runs ChangeDatabaseVersion. The
' migration's progress events are relayed through ReportProgress, so the progress bar is only
' touched on the UI thread. When the worker ends, the form records the outcome in UpdateSuccessful
' and switches its status text and buttons. The user and versions must be set, through the
' three-argument constructor or the properties, before the form loads.
Option Compare Text
Public Class frmDatabaseUpdate
    Private WithEvents mgr As DigitalData.Migration
    Private m_userInfo As DigitalData.UserInfo
    Private m_currentDBVersion As Integer
    Private m_requiredDBVersion As Integer
    Private m_updateSuccessful As Boolean
    ''' <summary>
    ''' Written on the worker thread by DoWork and read in RunWorkerCompleted, which runs only after
    ''' DoWork has returned.
    ''' </summary>
    Private hasErrors As Boolean

    Public Property UserInfo() As DigitalData.UserInfo
        Get
            UserInfo = m_userInfo
        End Get
        Set(ByVal value As DigitalData.UserInfo)
            m_userInfo = value
        End Set
    End Property

    Public Property CurrentDBVersion() As Integer
        Get
            CurrentDBVersion = m_currentDBVersion
        End Get
        Set(ByVal value As Integer)
            m_currentDBVersion = value
        End Set
    End Property

    Public Property RequiredDBVersion() As Integer
        Get
            RequiredDBVersion = m_requiredDBVersion
        End Get
        Set(ByVal value As Integer)
            m_requiredDBVersion = value
        End Set
    End Property

    ReadOnly Property UpdateSuccessful() As Boolean
        Get
            Return m_updateSuccessful
        End Get
    End Property

    ''' <summary>
    ''' Leaves the user at Nothing and both versions at zero, so callers using it must set the
    ''' properties before showing the form.
    ''' </summary>
    Sub New()
        ' Call per al Windows Form Designer.
        InitializeComponent()
    End Sub

    Sub New(ByVal usr As DigitalData.UserInfo, ByVal currentDBVersion As Integer, ByVal requiredDBVersion As Integer)
        Me.New()
        ' Afegiu al codi la inicialització després de la crida a InitializeComponent
        Me.m_userInfo = usr
        Me.m_currentDBVersion = currentDBVersion
        Me.m_requiredDBVersion = requiredDBVersion

        ObraTor.Estil.Form(Me, Estil.eWindowState.SizeLocked)
        Me.TopMost = True
    End Sub

    Private Sub frmDatabaseUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub mgr_UpdateProgressChanged(ByVal PercentDone As Integer) Handles mgr.UpdateProgressChanged
        ' Raised on the worker thread, so the percentage is passed to ReportProgress instead of
        ' being set on the bar directly.
        BackgroundWorker1.ReportProgress(PercentDone)
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        mgr = New DigitalData.Migration(UserInfo, CurrentDBVersion, RequiredDBVersion)

        hasErrors = Not mgr.ChangeDatabaseVersion()
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ProgressBarControl1.Position = e.ProgressPercentage
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Forced to 100 whatever the outcome, since the last reported percentage may be lower.
        ProgressBarControl1.Position = 100
        ' Both checks are needed because a False return from ChangeDatabaseVersion sets hasErrors,
        ' while an exception thrown in DoWork leaves hasErrors unchanged and arrives only in
        ' e.Error.
        m_updateSuccessful = Not hasErrors AndAlso e.Error Is Nothing

        If hasErrors OrElse e.Error IsNot Nothing Then
            labelStatus.Text = My.Resources.ObratorLocal.UpdateDatabaseFailed
            labelStatus.Appearance.ForeColor = System.Drawing.Color.Firebrick
            ' On failure the Salir button is swapped for Quit, whose handler closes the form.
            btnSalir.Visible = False
            btnQuit.Visible = True
        Else
            labelStatus.Text = My.Resources.ObratorLocal.DatabaseMigrationFinish
            btnSalir.Visible = True
        End If
    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click

    End Sub

    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
        Me.Close()
    End Sub
End Class
