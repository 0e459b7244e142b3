' Wraps one download from a vehicle unit, reached through the given port name, into files under
' one or two folders. The constructor only stores the settings and creates a StatusVU.
' DownLoadData trims the folder paths, builds a VU.Communication around that same status object,
' runs DataTransfer and then disposes the Communication. The Communication's events carry no
' arguments, so this class re-raises each of them with the shared status, and UserBreak is
' forwarded to whichever Communication is current.
Imports eFormats = DigitalTacho.FileTGD.IFileInfo.eFormats
Imports DigitalTacho.FileTGD.VU.CardManagement

Namespace FileTGD

	Public Class ReadTachoVU
		Implements IDisposable

		Private m_PortName As String
		Private m_FilePath As String
		Private m_FilePath2 As String
		Private m_DaysToDownload As Integer
		Private m_DownloadDetailedSpeed As Boolean
		Private m_DefCountry As IFileInfo.eFormats

		''' <summary>
		''' Created once in the constructor and handed to every Communication that DownLoadData
		''' builds. Subscribers therefore always read the same instance, whether through Status or
		''' through the events.
		''' </summary>
		Private m_Status As StatusVU = Nothing

		Public Event BeginOperation(ByVal status As StatusVU)
		Public Event EndOperation(ByVal status As StatusVU)
		Public Event UpdateProgressChanged(ByVal status As StatusVU)

		Private WithEvents m_CommVU As VU.Communication = Nothing

		Public Sub New(ByVal _PortName As String, ByVal _FilePath As String, ByVal _FilePath2 As String, ByVal _DaysToDownload As Integer, ByVal _DownloadDetailedSpeed As Boolean, ByVal _DefCountry As eFormats)

			m_PortName = _PortName
			m_FilePath = _FilePath
			m_FilePath2 = _FilePath2
			m_DaysToDownload = _DaysToDownload
			m_DownloadDetailedSpeed = _DownloadDetailedSpeed
			m_DefCountry = _DefCountry

			m_Status = New StatusVU()

		End Sub

		Public Sub DownLoadData(ByVal _EnableLogFile As Boolean)

			VU.LogFile.Start(m_FilePath & " " & m_FilePath2, _EnableLogFile)

			' A single trailing backslash is removed, so "C:\Tacho\" becomes "C:\Tacho". The path
			' must be non-empty, otherwise Substring throws.
			If m_FilePath.Substring(m_FilePath.Length - 1, 1) = "\" Then
				m_FilePath = m_FilePath.Substring(0, m_FilePath.Length - 1)
			End If

			' The second folder may be empty, and the length check skips the trim in that case.
			If m_FilePath2.Length > 0 AndAlso m_FilePath2.Substring(m_FilePath2.Length - 1, 1) = "\" Then
				m_FilePath2 = m_FilePath2.Substring(0, m_FilePath2.Length - 1)
			End If

			' The comparison ignores case and surrounding spaces. For example, "C:\Tacho\" and
			' "c:\tacho" match after the trim above, so the second folder is passed as
			' String.Empty rather than as a duplicate.
			If m_FilePath.ToUpper.Trim = m_FilePath2.ToUpper.Trim Then
				m_CommVU = New VU.Communication(Me.m_PortName, Me.m_DaysToDownload, Me.m_DownloadDetailedSpeed, Me.m_FilePath, String.Empty, Me.m_DefCountry, Me.m_Status)
			Else
				m_CommVU = New VU.Communication(Me.m_PortName, Me.m_DaysToDownload, Me.m_DownloadDetailedSpeed, Me.m_FilePath, Me.m_FilePath2, Me.m_DefCountry, Me.m_Status)
			End If

			m_CommVU.DataTransfer()

			m_CommVU.Dispose()

		End Sub

		Public ReadOnly Property Status() As StatusVU
			Get
				Return m_Status
			End Get
		End Property

		Public Sub UserBreak()

			' Does nothing until DownLoadData has created a Communication.
			If Not Me.m_CommVU Is Nothing Then m_CommVU.UserBreak()

		End Sub

		''' <summary>
		''' Each relayed event carries m_Status, so handlers need no reference back to this object.
		''' </summary>
		Private Sub VUComm_UpdateProgressChanged() Handles m_CommVU.UpdateProgressChanged

			RaiseEvent UpdateProgressChanged(m_Status)

		End Sub

		Private Sub VUComm_BeginOperation() Handles m_CommVU.BeginOperation

			RaiseEvent BeginOperation(m_Status)

		End Sub

		Private Sub VUComm_EndOperation() Handles m_CommVU.EndOperation

			RaiseEvent EndOperation(m_Status)

		End Sub

#Region " IDisposable Support "

		Private m_disposedValue As Boolean = False        ' To detect redundant calls

		' IDisposable
		Protected Overridable Sub Dispose(ByVal disposing As Boolean)
			If Not Me.m_disposedValue Then
			End If
			Me.m_disposedValue = True
		End Sub

		' Aquest codi s'afegeix per Visual Basic perquè administri bé el model de desconnexió.
		Public Sub Dispose() Implements IDisposable.Dispose

			If Not Me.m_CommVU Is Nothing Then
				' Any failure while disposing the Communication is ignored, so that Dispose(True)
				' and SuppressFinalize still run.
				Try
					m_CommVU.Dispose()
				Catch ex As Exception
				End Try
			End If

			' No canviï aquest codi. Posi el codi de desconnexió en el procediment Dispose(ByVal disposing as Boolean).
			Dispose(True)
			GC.SuppressFinalize(Me)

		End Sub

#End Region

	End Class

End Namespace
