''' <summary>
''' Checks Ottimizza, which turns the DatiElenco measures into bar counts and ListaTaglio rows. The
''' expected remnants work out as the useful length less each piece, 20 between neighbouring pieces
''' and a blade loss per piece that is set by the cut type. Measures above the useful length are
''' refused, and missing or non-numeric data stop a run.
''' </summary>
Public Class OttimizzaTest

    <Fact>
    Public Sub OttimizzaDaIlNumeroDiBarreELaListaDiTaglio()
        Using f = NuovaFinestra()
            f.DatiElenco.Rows.Add("1000", "12")
            f.DatiElenco.Rows.Add("1600", "4")
            Assert.Empty(Rispondi(Sub() f.btnOttimizza.PerformClick()))
            ' The twelve 1000 pieces fill two bars of six each, and the four 1600 pieces fill one
            ' bar of three and one of one, so 4 bars.
            Assert.Equal({"4", "4"}, {f.txtNTeorico.Text, f.txtNBarre.Text})
            ' 6460 - 6×1000 - 5×20 - 6×14.14 ≈ 275.15; 6460 - 4800 - 40 - 42.43 = 1577.57; 6460 -
            ' 1600 - 14.14 = 4845.86.
            Assert.Equal({"2|Taglio 45° - 45°|6500|275.15|1000|6",
                          "1|Taglio 45° - 45°|6500|1577.57|1600|3",
                          "1|Taglio 45° - 45°|6500|4845.86|1600|1"}, Righe(f.ListaTaglio))
        End Using
    End Sub

    ' One piece of 1000 leaves 6460 - 1000 - blade loss, with the 5 mm blade.
    <Theory>
    <InlineData("Taglio 45° - 45°", "5445.86", "Taglio4545")>
    <InlineData("Taglio 45° - 90°", "5447.93", "Taglio4590")>
    <InlineData("Taglio 90° - 45°", "5447.93", "Taglio9045")>
    <InlineData("Taglio 90° - 90°", "5450.00", "Taglio9090")>
    Public Sub IlTipoDiTaglioDecideLaLamaPersaEIlDisegno(tipo As String, scarto As String, disegno As String)
        Using f = NuovaFinestra()
            ' Clearing the selection first makes even the default type a change of selection.
            f.cmbTipotaglio.SelectedIndex = -1
            f.cmbTipotaglio.SelectedItem = tipo
            Dim atteso = CType(Global.WindowsApplication1.My.Resources.ResourceManager.GetObject(disegno), Bitmap)
            Assert.Equal(atteso.Size, f.PictureBox1.Image.Size)
            f.DatiElenco.Rows.Add("1000", "1")
            Assert.Empty(Rispondi(Sub() f.btnOttimizza.PerformClick()))
            ' The remnants fall short of 5460 by 10, 12.07 or 14.14 as the cut has no, one or two
            ' 45° ends.
            Assert.Equal({"1|" & tipo & "|6500|" & scarto & "|1000|1"}, Righe(f.ListaTaglio))
        End Using
    End Sub

    <Fact>
    Public Sub LaLunghezzaUtileSegueBarraEScarti()
        Using f = NuovaFinestra()
            f.txtLunghezzaBarra.Text = "6000"
            ' 6000 less the 20 start and 20 end waste gives 5960, and the between-pieces waste
            ' plays no part.
            Assert.Equal("5960", f.txtLunghezzaUtile.Text)
            f.txtScartoFine.Text = "35"
            Assert.Equal("5945", f.txtLunghezzaUtile.Text)
            f.txtScartoInizio.Text = "abc"
            ' Text that is not a number becomes 0, so 6000 - 0 - 35 = 5965.
            Assert.Equal({"0", "5965"}, {f.txtScartoInizio.Text, f.txtLunghezzaUtile.Text})
        End Using
    End Sub

    ' The longest measure is 6460 less the 14.14 lost to a 45° - 45° cut.
    <Fact>
    Public Sub UnaMisuraOltreLaLunghezzaUtileVieneRifiutata()
        Using f = NuovaFinestra()
            f.DatiElenco.CurrentCell = f.DatiElenco(0, 0)
            ' 6446 exceeds 6445.86, so the message is closed with OK and the cell is cleared.
            Assert.Equal({"La misura deve essere minore o uguale alla Lunghezza Utile"},
                         Rispondi(Sub() Scrivi(f.DatiElenco, "6446"), DialogResult.OK))
            Assert.Equal("", f.DatiElenco(0, 0).Value)
            f.DatiElenco.CurrentCell = f.DatiElenco(0, 0)
            Assert.Empty(Rispondi(Sub() Scrivi(f.DatiElenco, "6445")))
            Assert.Equal("6445", f.DatiElenco(0, 0).Value)
            f.DatiElenco.CurrentCell = f.DatiElenco(0, 0)
            ' Text that is not a number passes this check unchanged.
            Assert.Empty(Rispondi(Sub() Scrivi(f.DatiElenco, "10o0")))
            Assert.Equal("10o0", f.DatiElenco(0, 0).Value)
        End Using
    End Sub

    <Fact>
    Public Sub OttimizzaSegnalaIDatiMancanti()
        Const Incompleti = "E' necessario inserire dati completi per una corretta ottimizzazione"
        Using f = NuovaFinestra()
            Assert.Equal({Incompleti}, Rispondi(Sub() f.btnOttimizza.PerformClick(), DialogResult.OK))
            f.DatiElenco.Rows.Add("1000")
            ' A row with no quantity gives its own message and leaves the counts and ListaTaglio
            ' empty.
            Assert.Equal({"Completare l'inserimento dei dati."}, Rispondi(Sub() f.btnOttimizza.PerformClick(), DialogResult.OK))
            Assert.Equal("", f.txtNBarre.Text)
            Assert.Empty(Righe(f.ListaTaglio))
            f.DatiElenco(1, 0).Value = "2x"
            Assert.Equal({"Completare l'inserimento dei dati."}, Rispondi(Sub() f.btnOttimizza.PerformClick(), DialogResult.OK))
            ' After a run stopped by a gap that is not a number, the next run starts afresh.
            f.DatiElenco(1, 0).Value = "2"
            f.txtScarto2Pezzi.Text = "abc"
            ' A waste box that is not a number stops the run with the general message, even with
            ' complete rows.
            Assert.Equal({Incompleti}, Rispondi(Sub() f.btnOttimizza.PerformClick(), DialogResult.OK))
            f.txtScarto2Pezzi.Text = "20"
            Assert.Empty(Rispondi(Sub() f.btnOttimizza.PerformClick()))
            ' 6460 - 2×1000 - 20 - 2×14.14 = 4411.72.
            Assert.Equal({"1|Taglio 45° - 45°|6500|4411.72|1000|2"}, Righe(f.ListaTaglio))
            ' The bar shortened below the size after it was entered, then cleared to 0.
            For Each barra In {"1000", ""}
                f.txtLunghezzaBarra.Text = barra
                ' With a bar of 1000 the useful length is 1000 - 40 = 960, below the 1000 measure.
                Assert.Equal({Incompleti}, Rispondi(Sub() f.btnOttimizza.PerformClick(), DialogResult.OK))
            Next
        End Using
    End Sub

End Class
