' Handles page rendering for PrintDocument4 on the GOPRI form by drawing nothing, so the printed
' page stays blank.
Imports System.Data.Odbc
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Math

Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' HasMorePages keeps its default False, so a print job through PrintDocument4 ends after this
    ''' single page.
    ''' </summary>
    Private Sub PrintDocument4_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument4.PrintPage


    End Sub
End Class
