Imports System.Drawing.Printing

Partial Public Class frmXM210ETH_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one complete page per call; HasMorePages is never set, so printing ends after this
    ''' page.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)

        Dim rect As Rectangle = ev.MarginBounds

        ' Get the new margin bounds
        Dim margin As New RectangleF(rect.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height)

        ' Create the header and footer text
        Dim header As String = "Custom Header"
        Dim footer As String = "Custom Footer"

        ' Create the font
        Dim font As New Font("Arial", 15)

        ' Creat brush to draw text
        Dim brush As Brush = New SolidBrush(Color.Black)

        ' Measure the header and footer rectangles
        Dim szHeader As SizeF = ev.Graphics.MeasureString(header, font)
        ' The header and footer heights are taken out of the margin height to size the chart. For
        ' example, a margin 900 high with a header and footer each 24 high leaves 852 for the
        ' chart, starting just below the header.
        Dim szFooter As SizeF = ev.Graphics.MeasureString(footer, font)

        ' Define the header bounds at the top of the margin bounds
        Dim headerRect As New RectangleF(margin.Left, margin.Top, margin.Width, szHeader.Height)

        ' Draw the header
        ev.Graphics.DrawString(header, font, brush, headerRect)

        ' Measure the area that we can draw a chart
        Dim drawTo As New Nevron.GraphicsCore.NRectangleF(margin.Left, headerRect.Bottom, margin.Width, margin.Height - szHeader.Height - szFooter.Height)

        ' Create a chart view
        Dim chartView As New Nevron.Chart.View.NChartPrintView(Me.chartControl.Document, ev.Graphics)

        ' Draw the content by calling Print()
        chartView.Print(drawTo)

        ' Dispose the chart view
        chartView.Dispose()

        ' Define out footer bounds
        Dim footerRect As New RectangleF(margin.Left, margin.Bottom - szFooter.Height, margin.Width, szFooter.Height)

        ' Draw the footer
        ev.Graphics.DrawString(footer, font, brush, footerRect)

        ' Dispose the drawing resources
        font.Dispose()
        brush.Dispose()

    End Sub

    Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButton1.Click
        Try
            Using psd As New PageSetupDialog()
            psd.PrinterSettings = m_PrintDocument.PrinterSettings
            psd.PageSettings = m_PrintDocument.DefaultPageSettings

            ' A cancelled setup returns before anything is changed or previewed.
            If psd.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Return
            End If

            ' The chosen settings are stored on the document so that the preview uses them.
            m_PrintDocument.PrinterSettings = psd.PrinterSettings
            m_PrintDocument.DefaultPageSettings = psd.PageSettings

            Using lannetorPreview As New PrintPreviewDialog()
            lannetorPreview.Document = m_PrintDocument
            lannetorPreview.ShowDialog()
            End Using
            End Using
        Catch ex As Exception
            ' Any failure during setup or preview is shown as a message instead of leaving the
            ' click handler.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
