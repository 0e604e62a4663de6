''' <summary>
''' Checks the default values a freshly shown main form starts with.
''' </summary>
Public Class AvvioTest

    <Fact>
    Public Sub LaFinestraPrincipaleSiApreConIValoriPredefiniti()
        Using f = NuovaFinestra()
            ' 6460 is the 6500 bar less the 20 start and 20 end waste.
            Assert.Equal({"6500", "5", "20", "20", "20", "6460", "Taglio 45° - 45°"},
                         {f.txtLunghezzaBarra.Text, f.txtSpessoreLama.Text, f.txtScartoInizio.Text, f.txtScarto2Pezzi.Text,
                          f.txtScartoFine.Text, f.txtLunghezzaUtile.Text, f.cmbTipotaglio.Text})
        End Using
    End Sub

End Class
