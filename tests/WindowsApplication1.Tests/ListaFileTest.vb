''' <summary>
''' Round-trips a list through the toolbar: each test answers the dialogs with Rispondi and compares
''' whole forms through Stato. Saving writes to a fresh temporary path and names the title after it,
''' and opening that file in a new form must restore every value. The Salvare prompt shows only
''' after a change, ahead of the New, Open or Exit confirmation.
''' </summary>
Public Class ListaFileTest

    Private Const Salvare = "Vuoi Salvare la ""Lista di Taglio ?"""

    Private Shared Function NuovoFile() As String
        ' A new GUID per call keeps each test's file apart in the temp folder.
        Return IO.Path.Combine(IO.Path.GetTempPath(), "lista_" & Guid.NewGuid().ToString("N") & ".txt")
    End Function

    ' Every box, the cut type and both grids.
    Private Shared Function Stato(f As frmListaTaglio) As List(Of String)
        ' Two forms compare equal only when every box, the cut type and each grid row match in
        ' order.
        Dim valori As New List(Of String) From {
            f.txtNTeorico.Text, f.txtNBarre.Text, f.txtScartoInizio.Text, f.txtScarto2Pezzi.Text, f.txtScartoFine.Text,
            f.txtSpessoreLama.Text, f.txtLunghezzaBarra.Text, f.txtLunghezzaUtile.Text, f.cmbTipotaglio.Text}
        valori.AddRange(Righe(f.DatiElenco))
        valori.AddRange(Righe(f.ListaTaglio))
        Return valori
    End Function

    <Fact>
    Public Sub SalvaEApriRidannoLaStessaLista()
        Dim file = NuovoFile()
        Dim salvato As List(Of String)
        Using f = NuovaFinestra()
            f.txtScarto2Pezzi.Text = "15"
            f.cmbTipotaglio.SelectedItem = "Taglio 90° - 90°"
            f.DatiElenco.Rows.Add("1500", "6")
            f.DatiElenco.Rows.Add("800", "5")
            Rispondi(Sub() f.btnOttimizza.PerformClick())
            Rispondi(Sub() f.tsbSalva.PerformClick(), file)
            ' The title takes the file name without its folder or extension.
            Assert.Equal("Ottimizza: " & IO.Path.GetFileNameWithoutExtension(file), f.Text)
            salvato = Stato(f)
        End Using
        Using f = NuovaFinestra()
            ' The user has clicked into the grid, so its current cell is being edited.
            f.DatiElenco.Focus()
            f.DatiElenco.CurrentCell = f.DatiElenco(0, 0)
            f.DatiElenco.BeginEdit(True)
            ' Open is clicked while the cell is still being edited, and a form untouched since it
            ' was shown raises no save prompt.
            Assert.Empty(Rispondi(Sub() f.tsbApri.PerformClick(), file))
            ' After loading, New asks only for confirmation, not to save, so the loaded list
            ' counts as unchanged; No keeps it.
            Assert.Equal({"Vuoi iniziare una nuova lista ?"}, Rispondi(Sub() f.tsbNuovo.PerformClick(), DialogResult.No))
            f.DatiElenco.EndEdit()
            Assert.Equal(salvato, Stato(f))
            Assert.Equal("Ottimizza: " & IO.Path.GetFileNameWithoutExtension(file), f.Text)
            ' Optimizing the loaded list again shows no message and reproduces the saved
            ' ListaTaglio.
            Assert.Empty(Rispondi(Sub() f.btnOttimizza.PerformClick()))
            Assert.Equal(salvato, Stato(f))
        End Using
    End Sub

    ' An untouched quantity cell and a typed cut type, which no item of the list holds.
    <Fact>
    Public Sub UnaRigaIncompletaSiSalvaESiRiapre()
        Dim file = NuovoFile()
        Using f = NuovaFinestra()
            f.cmbTipotaglio.SelectedIndex = -1
            f.cmbTipotaglio.Text = "Taglio"
            f.DatiElenco.Rows.Add("1500")
            ' The row has a measure but no quantity, and saving it raises no message.
            Assert.Empty(Rispondi(Sub() f.tsbSalva.PerformClick(), file))
        End Using
        Using f = NuovaFinestra()
            Assert.Empty(Rispondi(Sub() f.tsbApri.PerformClick(), file))
            ' The untouched quantity comes back empty, so the trimmed row reads "1500|".
            Assert.Equal({"Taglio", "1500|"}, {f.cmbTipotaglio.Text, Righe(f.DatiElenco).Single()})
        End Using
    End Sub

    <Fact>
    Public Sub UnFileSenzaListaTaglioNonSiApre()
        Dim file = NuovoFile()
        ' The content holds the box values, the cut type and a DatiElenco section, but no
        ' ListaTaglio section.
        IO.File.WriteAllText(file, " / /20/20/20/5/6500/6460/Taglio 45° - 45°/DatiElenco/1000/2/")
        Using f = NuovaFinestra()
            Assert.Equal({"Errore caricamento file!"}, Rispondi(Sub() f.tsbApri.PerformClick(), file, DialogResult.OK))
            Assert.True(f.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub NuovoChiedeConfermaERiportaIValoriPredefiniti()
        Const Nuova = "Vuoi iniziare una nuova lista ?"
        Using f = NuovaFinestra()
            ' On an untouched form New asks only for confirmation.
            Assert.Equal({Nuova}, Rispondi(Sub() f.tsbNuovo.PerformClick(), DialogResult.No))
            f.txtLunghezzaBarra.Text = "6000"
            f.DatiElenco.Rows.Add("1000", "2")
            Rispondi(Sub() f.btnOttimizza.PerformClick())
            Dim cambiato = Stato(f)
            ' After a change the save prompt comes first; No to both leaves every value as it was.
            Assert.Equal({Salvare, Nuova}, Rispondi(Sub() f.tsbNuovo.PerformClick(), DialogResult.No, DialogResult.No))
            Assert.Equal(cambiato, Stato(f))
            Assert.Equal({Salvare, Nuova}, Rispondi(Sub() f.tsbNuovo.PerformClick(), DialogResult.No, DialogResult.Yes))
            ' Yes to the new list empties both counts and both grids and restores the defaults.
            Assert.Equal({"", "", "20", "20", "20", "5", "6500", "6460", "Taglio 45° - 45°"}, Stato(f))
        End Using
    End Sub

    <Fact>
    Public Sub ApriEdEsciChiedonoDiSalvareSoloDopoUnCambio()
        Const Uscire = "Vuoi uscire dal programma ?"
        Using f = NuovaFinestra()
            Assert.Empty(Rispondi(Sub() f.tsbApri.PerformClick(), DialogResult.Cancel))
            Assert.Equal({Uscire}, Rispondi(Sub() f.tsbEsci.PerformClick(), DialogResult.Cancel))
            f.txtScarto2Pezzi.Text = "15"
            ' An edited box counts as a change, so Open asks to save first; No lets the file
            ' dialog open, which is then cancelled.
            Assert.Equal({Salvare}, Rispondi(Sub() f.tsbApri.PerformClick(), DialogResult.No, DialogResult.Cancel))
            f.txtScarto2Pezzi.Text = "10"
            Assert.Equal({Salvare, Uscire}, Rispondi(Sub() f.tsbEsci.PerformClick(), DialogResult.No, DialogResult.Cancel))
            Assert.True(f.Visible)
        End Using
    End Sub

End Class
