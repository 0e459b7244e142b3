
''' <summary>
''' The data the analysis jobs read: a driver card and a vehicle unit composed by TachoFiles, with a
''' card number, surname and plate of their own (so other tests of the run keep theirs), integrated
''' once through DigitalData.Dominio.File.Integrate as the program's integration does.
''' </summary>
Public Module AnalysisData

    Public Const Card14 As String = "55500011122233"
    Public Const Surname As String = "MORENO DURAN"
    Public Const Plate As String = "9876JNL"
    Public IdXof As Integer
    Public IdVeh As Integer
    Private m_Done As Boolean = False

    Public ReadOnly Property First As Date
        Get
            Return TachoFiles.Day(0)
        End Get
    End Property

    Public ReadOnly Property Last As Date
        Get
            Return TachoFiles.Day(TachoFiles.Days - 1)
        End Get
    End Property

    Public Sub Ensure()
        ProgramHarness.Start()
        If m_Done Then Return
        m_Done = True
        Integrate("C_" & Card14 & "01_E_20240613_0800.TGD", Own(TachoFiles.DriverCard(1)))
        Integrate("V_" & Plate & "_E_20240613_0900.TGD", Own(TachoFiles.VehicleUnit()))
        IdXof = CInt(Scalar("SELECT Id FROM DTXOF WHERE CardNumber14=@p0", Card14))
        IdVeh = CInt(Scalar("SELECT Id FROM DTVEH WHERE Matricula=@p0", Plate))
        Global.DigitalData.Engine.ClearCache()
    End Sub

    Friend Sub Integrate(ByVal name As String, ByVal content As Byte())
        Dim msg As String = Nothing
        Dim result As Global.DigitalData.Dictionary.ProcessResult
        Global.DigitalData.Dominio.File.Integrate(TachoFiles.Save(name, content), False, Obrator.My.Settings.PermetIntegracioWithoutInfo, msg, result)
        If result = Global.DigitalData.Dictionary.ProcessResult.Failed OrElse result = Global.DigitalData.Dictionary.ProcessResult.NoInicialitzat Then Throw New InvalidOperationException(name & ": " & result.ToString & " " & msg)
    End Sub

    ''' <summary>The file with this module's card number, surname and plate in place of TachoFiles' own.</summary>
    Private Function Own(ByVal bytes As Byte()) As Byte()
        bytes = Replace(bytes, TachoFiles.CardNumber14, Card14)
        bytes = Replace(bytes, TachoFiles.Surname, Surname)
        Return Replace(bytes, TachoFiles.Plate, Plate)
    End Function

    Friend Function Replace(ByVal bytes As Byte(), ByVal what As String, ByVal [with] As String) As Byte()
        Return Replace(bytes, Text.Encoding.ASCII.GetBytes(what), Text.Encoding.ASCII.GetBytes([with]))
    End Function

    Friend Function Replace(ByVal bytes As Byte(), ByVal a As Byte(), ByVal b As Byte()) As Byte()
        For i As Integer = 0 To bytes.Length - a.Length
            Dim k As Integer = 0
            While k < a.Length AndAlso bytes(i + k) = a(k)
                k += 1
            End While
            If k = a.Length Then Array.Copy(b, 0, bytes, i, b.Length)
        Next
        Return bytes
    End Function

    ''' <summary>Opens a form of the program as its menu handler builds it, shown and painted.</summary>
    Public Function Open(Of T As Form)(ByVal frm As T) As T
        Dialogs.Clear()
        frm.Show()
        ProgramHarness.Pump(150)
        Return frm
    End Function

End Module

''' <summary>
''' The print previews a handler opens (modal or not): each one is read as the preview shows it
''' (its pages, and its rows as the preview's CSV export writes them), then closed.
''' </summary>
Public Class Previews

    Public Class Page
        Public Pages As Integer
        Public Rows As String
    End Class

    Public Shared ReadOnly Shown As New List(Of Page)
    Private Shared WithEvents m_Timer As Timer

    ''' <summary>Runs a print handler, taking every preview it opens; returns them.</summary>
    Public Shared Function Take(ByVal print As Action) As List(Of Page)
        Shown.Clear()
        If m_Timer Is Nothing Then m_Timer = New Timer With {.Interval = 50}
        m_Timer.Start()
        Try
            print()
            ProgramHarness.Pump(300)
        Finally
            m_Timer.Stop()
        End Try
        Return New List(Of Page)(Shown)
    End Function

    Private Shared Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_Timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Dim pv As DevExpress.XtraPrinting.Preview.PrintPreviewFormEx = TryCast(f, DevExpress.XtraPrinting.Preview.PrintPreviewFormEx)
            If pv Is Nothing OrElse Not pv.Visible Then Continue For
            Dim csv As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".csv")
            pv.ExportTo("csv", csv)
            Shown.Add(New Page With {.Pages = pv.PageCount, .Rows = IO.File.ReadAllText(csv)})
            IO.File.Delete(csv)
            pv.Close()
        Next
    End Sub

End Class

''' <summary>
''' A dialog a handler opens with ShowDialog: read by the test while it shows, then closed.
''' </summary>
Public Class Modal

    ''' <summary>Runs the handler; the first dialog of type T it shows is passed to read, then closed.</summary>
    Public Shared Function Take(Of T As Form)(ByVal open As Action, ByVal read As Action(Of T)) As Boolean
        Dim seen As Boolean = False
        Dim failure As Exception = Nothing
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           Dim d As T = TryCast(f, T)
                                           If d Is Nothing OrElse Not d.Visible OrElse seen Then Continue For
                                           seen = True
                                           Try
                                               read(d)
                                           Catch ex As Exception
                                               failure = ex
                                           End Try
                                           d.Close()
                                       Next
                                   End Sub
            timer.Start()
            open()
            ProgramHarness.Pump(100)
            timer.Stop()
        End Using
        If failure IsNot Nothing Then Throw New InvalidOperationException(failure.Message, failure)
        Return seen
    End Function

End Class
