' Lets the user choose printer and page settings for the form's print document, then, unless
' cancelled, writes them back to it and shows a print preview of that document.
Imports System.Security.AccessControl
Imports VBChart
Imports System.Drawing.Printing


Partial Public Class frmXM152_Chart
    Inherits System.Windows.Forms.Form

    Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButton1.Click
        Try
            Using Lannetor As PageSetupDialog = New PageSetupDialog
            ' The dialog opens on the document's current printer and page settings.
            Lannetor.PrinterSettings = m_PrintDocument.PrinterSettings
            Lannetor.PageSettings = m_PrintDocument.DefaultPageSettings
            ' Cancel skips both the write-back and the preview.
            If Lannetor.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            m_PrintDocument.PrinterSettings = Lannetor.PrinterSettings
            m_PrintDocument.DefaultPageSettings = Lannetor.PageSettings

            Using PrvLannetor As PrintPreviewDialog = New PrintPreviewDialog
            PrvLannetor.Document = Me.m_PrintDocument
            PrvLannetor.ShowDialog()
            End Using
            End Using
        Catch ex As Exception
            ' A failure in either dialog is shown only as its message.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
