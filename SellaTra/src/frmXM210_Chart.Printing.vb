Imports Nevron.Chart
Imports Nevron.Chart.View
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore

Partial Public Class frmXM210_Chart
    Inherits System.Windows.Forms.Form


#Region "----- Printing -----"

#Region "Printing"
  Private Sub OnPrintPage(ByVal sender As System.Object, _
  ByVal ev As System.Drawing.Printing.PrintPageEventArgs)


    Dim marginBounds As Rectangle = ev.MarginBounds

    ' start with a default layout rectangle
    Dim layoutRectangle As New RectangleF(marginBounds.Left, marginBounds.Top, marginBounds.Width, marginBounds.Height)

    ' the header and footer texts
    Dim sHeader As String = "Custom Header"
    Dim sFooter As String = "Custom Footer"

    ' use some default bodys
    Dim printFont As New Font("Arial", 15)
    Dim textBrush As Brush = New SolidBrush(Color.Black)

    ' get the size of the header and footer texts
    Dim headerSize As SizeF = ev.Graphics.MeasureString(sHeader, printFont)
    ' Measured on the print Graphics so the heights are in the same units as the margin rectangle.
    Dim footerSize As SizeF = ev.Graphics.MeasureString(sFooter, printFont)

    ' draw the  header
    Dim rect As RectangleF = New RectangleF(layoutRectangle.Left, layoutRectangle.Top, layoutRectangle.Width, headerSize.Height)
    ev.Graphics.DrawString(sHeader, printFont, textBrush, rect)

    ' set the layout rectangle for the chart
    Dim layoutRectangleF As New NRectangleF(layoutRectangle.Left, rect.Bottom, layoutRectangle.Width, layoutRectangle.Height - headerSize.Height - footerSize.Height)

    ' print the chart control
    Dim printView As New NChartPrintView(Me.chartControl.Document, ev.Graphics)

    ' The chart fills the band between header and footer: it starts at the header's bottom edge
    ' and is the margin height minus both text heights, e.g. 1000 - 25 - 25 = 950.
    printView.Print(layoutRectangleF)
    ' Disposed right after printing because a new view is made for every page.
    printView.Dispose()

    ' draw the  footer
    rect = New RectangleF(layoutRectangle.Left, layoutRectangle.Bottom - footerSize.Height, layoutRectangle.Width, footerSize.Height)
    ev.Graphics.DrawString(sFooter, printFont, textBrush, rect)

    ' dispose objects
    printFont.Dispose()
    textBrush.Dispose()

  End Sub

  Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButton1.Click
    Try

      ' presents the user with PageSetupDialog
      Using pageSetupDialog As System.Windows.Forms.PageSetupDialog = New System.Windows.Forms.PageSetupDialog
      pageSetupDialog.PrinterSettings = Me.m_PrintDocument.PrinterSettings
      pageSetupDialog.PageSettings = Me.m_PrintDocument.DefaultPageSettings

      ' show the dialog and check the result
      If pageSetupDialog.ShowDialog = Windows.Forms.DialogResult.Cancel Then
        ' On Cancel the document settings are not reassigned and no preview opens.
        Exit Sub
      End If
      ' modify the printer settings according to the user desires
      Me.m_PrintDocument.PrinterSettings = pageSetupDialog.PrinterSettings
      Me.m_PrintDocument.DefaultPageSettings = pageSetupDialog.PageSettings

      ' use PrintPreviewDialog to print the document
      Using printPreviewDialog As New PrintPreviewDialog
      printPreviewDialog.Document = Me.m_PrintDocument
      printPreviewDialog.ShowDialog()
      End Using
      End Using
    Catch ex As Exception
      ' Any failure while setting up or previewing is shown to the user instead of escaping the
      ' click handler.
      MessageBox.Show(ex.Message)
    End Try
  End Sub

#End Region
#End Region

End Class
