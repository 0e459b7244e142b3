' Formats a report of downloaded data as it prints. Each detail row's series label gets text and
' color from its series, and a group header is skipped when its row has no downloads.
Imports System.Drawing.Printing

Public Class repDatosDescargados

    Private Sub Detail1_BeforePrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Detail1.BeforePrint
        Try
            ' Any error reading or converting the Serie value is swallowed, and series values
            ' other than these two cases leave the label as it was.
            Select Case CType(DetailReport.GetCurrentColumnValue("Serie"), DatosDescarga.eSerie)
                Case DatosDescarga.eSerie.ConDatos
                    lblSerie.Text = My.Resources.resDatosDescargados.RepConDatos
                    lblSerie.ForeColor = Color.DarkGreen
                Case DatosDescarga.eSerie.SinDatos
                    lblSerie.Text = My.Resources.resDatosDescargados.RepSinDatos
                    lblSerie.ForeColor = Color.Firebrick
            End Select


        Catch ex As Exception

        End Try

    End Sub

    Private Sub repDatosDescargados_BeforePrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles MyBase.BeforePrint
        ' Alpha 140 of 255 makes the background about 55% opaque.
        XrLabel1.BackColor = Color.FromArgb(140, Color.LightSteelBlue)
    End Sub

    Private Sub GroupHeader2_BeforePrint(sender As Object, e As PrintEventArgs) Handles GroupHeader2.BeforePrint
        Dim row As DatosDescarga = GetCurrentRow()
        ' Cancelling stops this header from printing when Descargas is empty.
        e.Cancel = row.Descargas.Count = 0
    End Sub
End Class
