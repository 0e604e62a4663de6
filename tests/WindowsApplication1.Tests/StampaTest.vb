Imports System.Drawing.Printing
Imports System.Reflection

Public Class StampaTest

    ' Mono's PrintDocument.Print needs an installed printer even to preview, so this raises the
    ' document's PrintPage as Print does: one page after another while HasMorePages is set.
    Private Shared Function Stampa(f As frmListaTaglio) As Integer
        Dim privati = BindingFlags.Instance Or BindingFlags.NonPublic
        Dim documento = CType(GetType(frmListaTaglio).GetProperty("docToPrint", privati).GetValue(f), PrintDocument)
        Dim pagine = 0
        Using foglio As New Bitmap(827, 1169), grafica = Graphics.FromImage(foglio)
            Dim pagina As PrintPageEventArgs
            Do
                pagina = New PrintPageEventArgs(grafica, New Rectangle(100, 100, 627, 969), New Rectangle(0, 0, 827, 1169), documento.DefaultPageSettings)
                GetType(PrintDocument).GetMethod("OnPrintPage", privati).Invoke(documento, {pagina})
                pagine += 1
            Loop While pagina.HasMorePages AndAlso pagine < 10
        End Using
        Return pagine
    End Function

    ' Rows are 22 high in a page 969 high: the first page keeps 260 for the title, the settings and
    ' the drawing and holds 31 rows, each further page 43, each under its header row.
    <Fact>
    Public Sub UnaListaLungaVaSuPiuPagineEOgniStampaRiparteDallaPrima()
        Using f = NuovaFinestra()
            ' A typed cut type, which no item of the list holds.
            f.cmbTipotaglio.SelectedIndex = -1
            f.cmbTipotaglio.Text = "Taglio"
            For i = 1 To 87
                f.ListaTaglio.Rows.Add("1", "Taglio 45° - 45°", "6500", "10.00", CStr(i), "1")
            Next
            Assert.Equal(3, Stampa(f))
            Assert.Equal(3, Stampa(f))
        End Using
    End Sub

End Class
