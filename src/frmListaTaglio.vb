''' <summary>
''' Plans how to cut bars of a set length into pieces of listed sizes and quantities, then shows,
''' saves, loads and prints the resulting cut list. The optimise click copies the size grid into
''' arrays and sorts them by size. It then builds bar patterns from the shortest size up with
''' Calcola, and Aggiorna books each pattern for as many bars as it can repeat and subtracts those
''' pieces, until none remain. Shared fields carry the state between these steps: the remaining bar
''' length, the per-size pieces of the current pattern, the pattern's bar count, and the result
''' string arrays indexed by riga, which VisualizzaRisultato copies into the result grid. Kerf per
''' piece comes from blade thickness and cut type, and edits set a changed flag that New, Open and
''' Exit use to offer saving. Lists are stored as one "/"-separated text: the settings first, then
''' size pairs after a DatiElenco marker and result rows after a ListaTaglio marker.
''' </summary>
Public Class frmListaTaglio
    ''' <summary>
    ''' Counts down during one scan of the sizes: Calcola sets it to what is left after each size
    ''' placed, and the main loop resets it to the useful length before the next pattern.
    ''' </summary>
    Dim LBarra As Single                    'Spazio residuo sulla barra
    Dim inc As Integer                      'Incremento utilizzato nel ciclo di ottimizzazione
    Dim NumPezzi As Integer                 'Numero totali di pezzi da ottimizzare 
    ''' <summary>
    ''' -1 marks a scan that has placed nothing yet; after that it is the smallest bar count over
    ''' the sizes in the pattern, so repeating the pattern never exceeds any quantity.
    ''' </summary>
    Dim NBarreIn As Integer                 'Numero di barre del singolo ciclo di ottimizzazione 
    ''' <summary>
    ''' Declared with no type, so it holds an Object and its sums and display rely on late-bound
    ''' conversion.
    ''' </summary>
    Dim NBarreTotale                        'Numero di barre totali 
    ''' <summary>
    ''' Index of the last filled row, so -1 when the grid holds only its new-row placeholder.
    ''' </summary>
    Dim Righe As Integer                    'Numero di righe del Datagridview di inserimento
    Dim CMisura() As Single                 'Vettore per memorizzaare le Misure
    Dim CQuantità() As Integer              'Vettore per memorizzaare le Quantità
    ''' <summary>
    ''' Indexed like CMisura; Calcola fills the entry of the current size, and Aggiorna reads and
    ''' zeroes every entry once the pattern is booked.
    ''' </summary>
    Dim PezziPerBarra() As Integer          'Vettore per memorizzaare i pezzi ottenibili da una barra
    Dim Lama As Single                      'Spessore Lama
    Dim riga As Integer                     'Indice di riga per visualizzare la lista di taglio
    ''' <summary>
    ''' One entry per result row, indexes 0 to 10000, written at riga; bar count, cut type, bar
    ''' length and waste are filled only on the first row of each pattern, so the pattern's other
    ''' rows keep Nothing there.
    ''' </summary>
    Dim sNBarre(10000) As String            'Vettori per il salvataggio in formato sirng da salvare per le lista di taglio
    Dim sTipoTaglio(10000) As String
    Dim sLBarra(10000) As String
    Dim sScarto(10000) As String
    Dim sMisura(10000) As String
    Dim sQuantità(10000) As String

    Dim chkDatiIncompleti As Boolean        'Vero se l'inserimento dei dati è incompleto
    ''' <summary>
    ''' Shared by SalvaLista, which builds the file text in it, and ApriLista, which reads the file
    ''' into it.
    ''' </summary>
    Dim testo As String
    ''' <summary>
    ''' Set by edits and by a finished optimisation; New, Open and Exit offer to save while it is
    ''' True.
    ''' </summary>
    Dim chkListaVariata As Boolean = False  'Verifica per la variazione alla lista di taglio

    Private Sub frmListaTaglio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Inizializza()
    End Sub

    Private Sub Inizializza()
        '---Procedura per inizializzare il programma---
        AzzeraMatrici()
        chkDatiIncompleti = False
        txtNTeorico.Text = ""                           'Inizializzazioni dei texboxes
        txtNBarre.Text = ""
        txtLunghezzaBarra.Text = "6500"
        txtSpessoreLama.Text = "5"
        txtScarto2Pezzi.Text = "20"
        txtScartoInizio.Text = "20"
        txtScartoFine.Text = "20"
        cmbTipotaglio.Text = "Taglio 45° - 45°"

        ' RowCount 1 leaves only the new-row placeholder, which the loops elsewhere skip through
        ' their Count - 2 bounds.
        DatiElenco.Rows.Clear()
        DatiElenco.RowCount = 1

        ListaTaglio.Rows.Clear()
        ListaTaglio.RowCount = 1
        Label2.Text = "Lista di Taglio Ottimizzata:"
        Me.Text = "Ottimizza"
        NumPezzi = 0
        NBarreIn = -1
        NBarreTotale = 0
        riga = 0
        btnOttimizza.Enabled = True
        BarraUtile()
        ' Setting the text boxes above raises their TextChanged handlers, which mark the list as
        ' changed, so the flag is cleared last.
        chkListaVariata = False

    End Sub

    ''' <summary>
    ''' Drops the size arrays as well; btnOttimizza_Click redimensions them right after calling
    ''' this, before anything reads them.
    ''' </summary>
    Private Sub AzzeraMatrici()
        '---Procedura per azzerare le matrici---
        Array.Clear(sNBarre, 0, 10000)
        Array.Clear(sTipoTaglio, 0, 10000)
        Array.Clear(sLBarra, 0, 10000)
        Array.Clear(sScarto, 0, 10000)
        Array.Clear(sMisura, 0, 10000)
        Array.Clear(sQuantità, 0, 10000)
        CMisura = Nothing
        CQuantità = Nothing
    End Sub

    Private Sub BarraUtile()
        '---Procedura dove viene effettutato il calcolo della Lunghezza Utile della barra--
        Dim conv As Double
        ' Text that does not parse, an empty box included, becomes "0"; for every box here but
        ' txtScarto2Pezzi that write raises Dati_TextChanged, which runs this method once more and
        ' finds "0" parseable.
        If Not Double.TryParse(txtLunghezzaBarra.Text, conv) Then
            txtLunghezzaBarra.Text = "0"
        End If

        If Not Double.TryParse(txtScartoInizio.Text, conv) Then
            txtScartoInizio.Text = "0"
        End If

        If Not Double.TryParse(txtScarto2Pezzi.Text, conv) Then
            txtScarto2Pezzi.Text = "0"
        End If

        If Not Double.TryParse(txtScartoFine.Text, conv) Then
            txtScartoFine.Text = "0"
        End If

        ' The text operands are converted to numbers for the subtraction; the defaults give 6500 -
        ' 20 - 20 = 6460. Neither the gap between pieces nor the kerf is taken off here.
        txtLunghezzaUtile.Text = txtLunghezzaBarra.Text - txtScartoInizio.Text - txtScartoFine.Text

        ' Keeps Lama in step with the cut type, for CellEndEdit and the optimiser.
        SpessoreLama()

    End Sub

    Private Sub btnOttimizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOttimizza.Click
        '---Routine principale per effettuare lo smistamento delle misure nelle barre, ottimizzando al meglio i tagli,
        ' quindi al fine di ottenere il minor scarto possibile e quindi il minor numero possibile di barre da reperire---
        Dim Controllo As Exception
        AzzeraMatrici()
        NBarreTotale = 0
        ' A run that ended in the Catch leaves these behind, so each run starts them afresh.
        NumPezzi = 0
        NBarreIn = -1
        riga = 0
        ' RowCount includes the placeholder: three filled rows give RowCount 4 and Righe 2, so the
        ' arrays below get three entries.
        Righe = DatiElenco.RowCount - 2
        ReDim CMisura(Righe)
        ReDim CQuantità(Righe)
        ReDim PezziPerBarra(Righe)
        LBarra = Val(txtLunghezzaBarra.Text) - Val(txtScartoInizio.Text) - Val(txtScartoFine.Text)
        inc = 0

        ' Lama must be current before the scan, since each size is tested and placed with Lama
        ' added.
        SpessoreLama()
        GeneraDati()

        ' GeneraDati sets this flag when a cell is empty or not a number. It is cleared here so the
        ' next click checks the data again.
        If chkDatiIncompleti Then
            chkDatiIncompleti = False
            Exit Sub
        Else

            ' Sorting ascending fills each pattern from the shortest size up, leaving the
            ' remainder to longer sizes that still fit.
            Riordina()

            '---Calcolo il numero di pezzi totali da ottimizzare---
            For i = 0 To Righe
                NumPezzi = NumPezzi + CQuantità(i)
            Next
            Try
                ' Inside the Try: a bar length of 0 makes the division overflow in CInt.
                Teorico()
                ' A size is placed only when the remaining length covers it plus the kerf and
                ' pieces of it remain. With no filled rows the arrays are empty, so the first
                ' CMisura(inc) read throws into the Catch.
                Do
                    If LBarra >= CMisura(inc) + Lama And CQuantità(inc) <> 0 Then Calcola(LBarra, CMisura(inc) + Lama, CQuantità(inc))
                    inc = inc + 1
                    ' After the last size the pattern is complete: Aggiorna books it, then the bar
                    ' length and the -1 marker are reset for the next pattern.
                    If inc = Righe + 1 Then
                        ' A scan that placed no size, with pieces left, would repeat forever: a size
                        ' no longer fits on an empty bar, as after the bar was shortened.
                        If NBarreIn = -1 And NumPezzi <> 0 Then Throw New InvalidOperationException()
                        Aggiorna()
                        inc = 0
                        LBarra = CSng(txtLunghezzaBarra.Text) - CSng(txtScartoInizio.Text) - CSng(txtScartoFine.Text)
                        NBarreIn = -1
                    End If
                Loop While NumPezzi <> 0
            Catch Controllo
                MessageBox.Show("E' necessario inserire dati completi per una corretta ottimizzazione", "Errore inseriemento", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            ' The sum of NBarreIn over every pattern Aggiorna booked.
            txtNBarre.Text = NBarreTotale
            VisualizzaRisultato()
            chkListaVariata = True

        End If

    End Sub

    Private Sub Calcola(ByVal Lunghezza As Single, ByVal Misura As Single, ByVal Quantità As Integer)
        '---Routine per venificare quante misure è possibile inserire in una barra---
        Dim N, T As Integer
        Dim Resto As Single
        Dim NBarre As Integer = 0
        ' Converted implicitly from the text; text that is not a number throws here, and the
        ' caller's Catch shows its message.
        Dim Scarto2Pezzi As Integer = txtScarto2Pezzi.Text

        ' Misura already includes the kerf. N counts pieces with no gap, T counts pieces each
        ' followed by a gap; N with N - 1 gaps uses the fact that the last piece needs no gap
        ' after it.
        N = Int(Lunghezza / Misura)                             'Numero pezzi da inserire in teoria
        T = Int(Lunghezza / (Misura + Scarto2Pezzi))            'Numero di pezzi sottraendo lo spazio della lama
        Resto = Lunghezza - ((N * Misura) + ((N - 1) * Scarto2Pezzi)) 'Resto della barra senza la lama

        ' Example: Lunghezza 1030, Misura 240, gap 20 give N = 4, T = 3, Resto = 1030 - (960 + 60)
        ' = 10, so four pieces stay. With Lunghezza 1000, Resto is -20 and the T branch keeps
        ' three, leaving 1000 - 780 = 220.
        If N > T And Resto >= 0 Then
            PezziPerBarra(inc) = N
            ' Never more pieces than are still needed of this size; the remainder is then
            ' recomputed for the reduced count.
            If Quantità < PezziPerBarra(inc) Then PezziPerBarra(inc) = Quantità
            Resto = Lunghezza - ((PezziPerBarra(inc) * Misura) + ((PezziPerBarra(inc) - 1) * Scarto2Pezzi))
        Else
            ' Here every placed piece is charged its gap, so the remainder already leaves room for
            ' a gap before the next size.
            PezziPerBarra(inc) = T
            If Quantità < PezziPerBarra(inc) Then PezziPerBarra(inc) = Quantità
            Resto = Lunghezza - (PezziPerBarra(inc) * (Misura + Scarto2Pezzi))
        End If
        LBarra = Resto
        ' How often the pattern can repeat while this size lasts: quantity 10 with 4 per bar gives
        ' 2. For a positive quantity PezziPerBarra(inc) is at least 1, as the caller passes only a
        ' size that fits.
        NBarre = Int(Quantità / PezziPerBarra(inc))          'Numero di barre da utilizzare
        If NBarreIn = -1 Then
            NBarreIn = NBarre
        Else
            If NBarre < NBarreIn Then NBarreIn = NBarre
        End If

    End Sub

    Private Sub Aggiorna()
        '---Routine per aggiornare il numero di barre totali---
        Dim NScarto As Single
        ' The pattern's first result row, which gets the bar count here and the waste at the end.
        Dim rigalocale As Integer = riga
        NBarreTotale = NBarreTotale + NBarreIn
        sNBarre(riga) = NBarreIn
        sTipoTaglio(riga) = cmbTipotaglio.Text
        sLBarra(riga) = txtLunghezzaBarra.Text
        ' Each size with pieces in the pattern becomes its own result row, in ascending size
        ' order.
        For i = 0 To Righe
            If PezziPerBarra(i) <> 0 Then
                sMisura(riga) = CMisura(i)
                sQuantità(riga) = PezziPerBarra(i)
                riga = riga + 1
                NScarto = NScarto + ((CMisura(i) + Lama + Val(txtScarto2Pezzi.Text)) * PezziPerBarra(i))
                ' NBarreIn bars each take PezziPerBarra(i) pieces, so the size's quantity and the
                ' total both drop by the product.
                CQuantità(i) = CQuantità(i) - NBarreIn * PezziPerBarra(i)
                NumPezzi = NumPezzi - NBarreIn * PezziPerBarra(i)
            End If
            ' Cleared for every size so the next scan starts from an empty pattern.
            PezziPerBarra(i) = 0
        Next
        ' Useful length minus each piece with kerf and gap, plus one gap back for the last piece:
        ' four pieces of 240 (size plus kerf) with gap 20 on 1030 give 1030 - 1040 + 20 = 10.
        NScarto = Val(txtLunghezzaBarra.Text) - Val(txtScartoInizio.Text) - Val(txtScartoFine.Text) - NScarto + Val(txtScarto2Pezzi.Text)
        ' The custom format has no digit before the separator, so a waste of 0 is stored as ".00".
        sScarto(rigalocale) = NScarto.ToString("####.00")

    End Sub

    Private Sub Teorico()
        '---Calcola le barre se non nascessero problemi di ottimizzaione---
        Dim LunghezzaTotale As Integer
        For i = 0 To Righe
            ' LunghezzaTotale is an Integer, so each running total is rounded to a whole number.
            LunghezzaTotale = LunghezzaTotale + (CMisura(i) * CQuantità(i))
        Next
        ' Total piece length over bar length, with no kerf or waste, rounded by CInt, plus one: 10
        ' pieces of 1000 give 10000 / 6500 = 1.54, so 2 + 1 = 3.
        txtNTeorico.Text = CInt(LunghezzaTotale / txtLunghezzaBarra.Text) + 1

    End Sub

    Private Sub GeneraDati()
        '---Routine per il prelevamento dei dati dal DataGridView---
        For i = 0 To Righe
            ' An untouched cell holds Nothing, which is not numeric either, so it also stops the
            ' copy, as does a typed text that the conversion below would throw on.
            If Not IsNumeric(DatiElenco.Item(0, i).Value) Or Not IsNumeric(DatiElenco.Item(1, i).Value) Then
                chkDatiIncompleti = True
                MessageBox.Show("Completare l'inserimento dei dati.", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Rows before the faulty one are already copied; the caller drops the whole run
                ' when the flag is set.
                Exit For
            Else
                ' Column 0 is the size and column 1 the quantity; the cell values are converted
                ' late-bound to Single and Integer.
                CMisura(i) = DatiElenco.Item(0, i).Value
                CQuantità(i) = DatiElenco.Item(1, i).Value
            End If
        Next
    End Sub

    ''' <summary>
    ''' Array.Sort with two arrays sorts CMisura and moves each quantity with its size; equal sizes
    ''' stay as separate entries.
    ''' </summary>
    Private Sub Riordina()
        '---Procedura per riordinare i pezzi per lunghezza crescente---
        Array.Sort(CMisura, CQuantità)

    End Sub

    Private Sub SpessoreLama()
        '--Routine per determinare lo spessore della lama in base alal scelta del tipo di taglio da effettuare---
        Dim conv As Double
        If Not Double.TryParse(txtSpessoreLama.Text, conv) Then
            ' An unparsable thickness becomes "0"; that write raises Dati_TextChanged, which runs
            ' BarraUtile and so this method again.
            txtSpessoreLama.Text = "0"
        End If

        ' The kerf per piece adds one term per end: thickness × √2 for a 45° end, the thickness
        ' for a 90° end. With 5: 14.14, 12.07 for the mixed cuts, 10. If no listed item is
        ' selected, Lama keeps its earlier value.
        Select Case cmbTipotaglio.SelectedItem
            Case Is = "Taglio 45° - 45°"
                Lama = Val(txtSpessoreLama.Text) * 2 * Math.Sqrt(2)
            Case Is = "Taglio 45° - 90°"
                Lama = Val(txtSpessoreLama.Text) * Math.Sqrt(2) + Val(txtSpessoreLama.Text)
            Case Is = "Taglio 90° - 45°"
                Lama = Val(txtSpessoreLama.Text) * Math.Sqrt(2) + Val(txtSpessoreLama.Text)
            Case Is = "Taglio 90° - 90°"
                Lama = Val(txtSpessoreLama.Text) * 2

        End Select

    End Sub

    Private Sub VisualizzaRisultato()
        '---Procedura per la visualizzazione del risultato nel DataGridView---
        ListaTaglio.Rows.Clear()
        ListaTaglio.RowCount = 1
        ' riga is one past the last row Aggiorna wrote; resetting it makes the next run write from
        ' row 0.
        For i = 0 To riga - 1
            ListaTaglio.Rows.Add(sNBarre(i), sTipoTaglio(i), sLBarra(i), sScarto(i), sMisura(i), sQuantità(i))
        Next
        riga = 0
    End Sub

    Private Sub DatiElenco_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DatiElenco.CellContentClick

    End Sub

    Private Sub DatiElenco_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DatiElenco.CellEndEdit
        ' Under Mono a measure typed into the new row reaches its cell only after this event, once the
        ' row has been added: the check then runs on that row.
        Dim RigaElenco As DataGridViewRow = DatiElenco.Rows(e.RowIndex)
        If RigaElenco.IsNewRow Then
            ' The deferred call runs only if the row is still in the grid and is no longer the
            ' placeholder, using its index at that moment.
            BeginInvoke(New MethodInvoker(Sub() If DatiElenco.Rows.IndexOf(RigaElenco) >= 0 AndAlso Not RigaElenco.IsNewRow Then DatiElenco_CellEndEdit(sender, New DataGridViewCellEventArgs(e.ColumnIndex, RigaElenco.Index))))
            Exit Sub
        End If
        SpessoreLama()
        ' The longest size an empty bar takes, since a size is placed only when the bar covers
        ' size plus kerf: 6460 useful with kerf 14.14 gives 6445.86.
        Dim MisLunga As Single = Val(txtLunghezzaBarra.Text) - Val(txtScartoInizio.Text) - Val(txtScartoFine.Text) - Lama

        ' Only the Misura column is checked; the cell value is compared with MisLunga numerically
        ' through late binding.
        If DatiElenco.Columns.Item(e.ColumnIndex).Name = "Misura" And IsNumeric(DatiElenco.Item(e.ColumnIndex, e.RowIndex).Value) AndAlso DatiElenco.Item(e.ColumnIndex, e.RowIndex).Value > MisLunga Then
            txtLunghezzaUtile.BackColor = Color.Gold
            lblLunghezzaUtile.BackColor = Color.Gold
            MsgBox("La misura deve essere minore o uguale alla Lunghezza Utile", MsgBoxStyle.OkOnly, "Errore!")
            ' The emptied cell is not numeric, so GeneraDati stops the next optimisation until a
            ' size is entered again.
            DatiElenco.Item(e.ColumnIndex, e.RowIndex).Value = ""
        End If
        ' The gold highlight shows only while the modal message box is open, as it is reset right
        ' after.
        txtLunghezzaUtile.BackColor = Color.White
        lblLunghezzaUtile.BackColor = Color.White
        chkListaVariata = True
    End Sub

    Private Sub Dati_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLunghezzaBarra.TextChanged, txtSpessoreLama.TextChanged, txtScartoInizio.TextChanged, txtScartoFine.TextChanged
        ' txtScarto2Pezzi has its own handler and does not refresh the useful length, which does
        ' not use the gap.
        BarraUtile()
        chkListaVariata = True
    End Sub

    Private Sub txtScarto2Pezzi_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtScarto2Pezzi.TextChanged
        chkListaVariata = True
    End Sub

    Private Sub cmbTipotaglio_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipotaglio.SelectedIndexChanged
        ' BarraUtile calls SpessoreLama, so the kerf follows the new cut type.
        BarraUtile()

        ' The picture chosen here is also drawn on the first printed page.
        Select Case cmbTipotaglio.SelectedItem
            Case Is = "Taglio 45° - 45°"
                PictureBox1.Image = My.Resources.Taglio4545
            Case Is = "Taglio 45° - 90°"
                PictureBox1.Image = My.Resources.Taglio4590
            Case Is = "Taglio 90° - 45°"
                PictureBox1.Image = My.Resources.Taglio9045
            Case Is = "Taglio 90° - 90°"
                PictureBox1.Image = My.Resources.Taglio9090
        End Select

        chkListaVariata = True

    End Sub

    Private Sub tsbNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuovo.Click
        If chkListaVariata = True Then
            If MessageBox.Show("Vuoi Salvare la ""Lista di Taglio ?""", "Nuovo", MessageBoxButtons.YesNo, _
    MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                SalvaLista()
                chkListaVariata = False
            End If
        End If
        ' Answering No leaves the form as it is, with the changed flag as set above.
        If MessageBox.Show("Vuoi iniziare una nuova lista ?", "Nuovo", MessageBoxButtons.YesNo, _
    MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            Inizializza()
        Else : Exit Sub
        End If
        chkListaVariata = False
    End Sub

    Private Sub tsbApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbApri.Click
        If chkListaVariata = True Then
            If MessageBox.Show("Vuoi Salvare la ""Lista di Taglio ?""", "Apri", MessageBoxButtons.YesNo, _
    MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                SalvaLista()
                chkListaVariata = False
            End If
        End If
        ApriLista()
        ' Loading sets the text boxes, whose TextChanged handlers set the flag, so it is cleared
        ' after loading.
        chkListaVariata = False
    End Sub

    Private Sub tsbSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalva.Click
        SalvaLista()
        chkListaVariata = False
    End Sub

    Private Sub tsbStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbStampa.Click
        PrintDialog1.Document = docToPrint
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Print raises docToPrint_PrintPage once per page while HasMorePages is True.
            docToPrint.Print()
        End If
    End Sub

    Private Sub tsbEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEsci.Click
        If chkListaVariata = True Then
            If MessageBox.Show("Vuoi Salvare la ""Lista di Taglio ?""", "Esci", MessageBoxButtons.YesNo, _
    MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                SalvaLista()
                chkListaVariata = False
            End If
        End If
        ' On OK, End stops the application at once, without raising the form's closing events.
        If MessageBox.Show("Vuoi uscire dal programma ?", "Esci", MessageBoxButtons.OKCancel) = _
                  System.Windows.Forms.DialogResult.OK Then
            End
        Else : Exit Sub
        End If
    End Sub


    Private Sub docToPrint_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        Dim riga_altezza As Integer = ListaTaglio.RowTemplate.Height
        Dim intestazione As New System.Drawing.Font("Microsoft Sans Serif", 8.25, System.Drawing.FontStyle.Regular)
        Dim intestazione_bold As New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold)
        Dim size As SizeF
        ' Static, so k (next list row) and pagina (page index) carry over between the page events
        ' of one job; both are reset after the last page.
        Static k As Integer
        Static pagina As Integer
        Dim righePagina As Integer
        Dim Destra As Integer
        Dim Secondoriga As Integer
        Dim titolo As New System.Drawing.Font("Microsoft Sans Serif", 18, System.Drawing.FontStyle.Bold)
        Dim c As Integer
        Dim icolonne As DataGridViewColumn
        Dim jColonne As DataGridViewColumn
        Dim n As Integer
        Dim rTotal As Integer = ListaTaglio.Rows.Count
        ' The first page keeps 260 units below the top margin for the title, settings table and
        ' picture. A margin height of 900 with rows of 22 gives (900 - 260) / 22 = 29.09, rounded
        ' to 29 rows; later pages get 41.
        If pagina = 0 Then
            Secondoriga = e.MarginBounds.Top + 260
            righePagina = (e.MarginBounds.Height - 260) / riga_altezza
        Else
            Secondoriga = e.MarginBounds.Top
            righePagina = e.MarginBounds.Height / riga_altezza
        End If
        Dim page_number As Integer
        If rTotal Mod righePagina > 0 Then
            page_number = rTotal \ righePagina + 1
        Else
            page_number = rTotal \ righePagina
        End If
        ' Centres a 600-unit block: a left margin of 100 and margin width 650 give (650 - 600) / 2
        ' + 100 = 125.
        Destra = ((e.MarginBounds.Width - 600) / 2) + e.MarginBounds.Left

        If pagina = 0 Then
            e.Graphics.DrawString("Lista di taglio ottimizzata:", titolo, Brushes.Black, Destra, e.MarginBounds.Top)
            ' A 262-wide table of seven rows split at 131; labels start 5 units in, values 5 units
            ' past the split.
            e.Graphics.DrawRectangle(Pens.Black, Destra, e.MarginBounds.Top + 60, 262, riga_altezza * 7)
            e.Graphics.DrawLine(Pens.Black, Destra + 131, e.MarginBounds.Top + 60, Destra + 131, e.MarginBounds.Top + riga_altezza * 7 + 60)
            e.Graphics.DrawRectangle(Pens.Black, Destra + 300, e.MarginBounds.Top + 60, 300, riga_altezza * 7)
            ' The height scales the image to a width of 300: a 600 × 400 image gives 200.
            e.Graphics.DrawImage(PictureBox1.Image, Destra + 304, e.MarginBounds.Top + 90, 292, CInt((PictureBox1.Image.Height * 300) / (PictureBox1.Image.Width)))                 'Visualizza l'immagine
            For i = 1 To 6
                e.Graphics.DrawLine(Pens.Black, Destra, e.MarginBounds.Top + 60 + (riga_altezza * i), Destra + 262, e.MarginBounds.Top + 60 + (riga_altezza * i))
            Next
            e.Graphics.DrawString("N° Barre", intestazione, Brushes.Black, Destra + 5, e.MarginBounds.Top + 62)
            e.Graphics.DrawString("Scarto Iniziale (mm)", intestazione, Brushes.Black, Destra + 5, e.MarginBounds.Top + 62 + riga_altezza)
            e.Graphics.DrawString("Scarto fra 2 pezzi (mm)", intestazione, Brushes.Black, Destra + 5, e.MarginBounds.Top + 62 + riga_altezza * 2)
            e.Graphics.DrawString("Scarto Finale (mm)", intestazione, Brushes.Black, Destra + 5, e.MarginBounds.Top + 62 + riga_altezza * 3)
            e.Graphics.DrawString("Spessore Lama (mm)", intestazione, Brushes.Black, Destra + 5, e.MarginBounds.Top + 62 + riga_altezza * 4)
            e.Graphics.DrawString("Tipo Taglio", intestazione, Brushes.Black, Destra + 5, e.MarginBounds.Top + 62 + riga_altezza * 5)
            e.Graphics.DrawString("Lunghezza Barra (mm)", intestazione, Brushes.Black, Destra + 5, e.MarginBounds.Top + 62 + riga_altezza * 6)
            e.Graphics.DrawString(txtNBarre.Text, intestazione, Brushes.Black, Destra + 136, e.MarginBounds.Top + 62)
            e.Graphics.DrawString(txtScartoInizio.Text, intestazione, Brushes.Black, Destra + 136, e.MarginBounds.Top + 62 + riga_altezza)
            e.Graphics.DrawString(txtScarto2Pezzi.Text, intestazione, Brushes.Black, Destra + 136, e.MarginBounds.Top + 62 + riga_altezza * 2)
            e.Graphics.DrawString(txtScartoFine.Text, intestazione, Brushes.Black, Destra + 136, e.MarginBounds.Top + 62 + riga_altezza * 3)
            e.Graphics.DrawString(txtSpessoreLama.Text, intestazione, Brushes.Black, Destra + 136, e.MarginBounds.Top + 62 + riga_altezza * 4)
            e.Graphics.DrawString(cmbTipotaglio.Text, intestazione, Brushes.Black, Destra + 136, e.MarginBounds.Top + 62 + riga_altezza * 5)
            e.Graphics.DrawString(txtLunghezzaBarra.Text, intestazione, Brushes.Black, Destra + 136, e.MarginBounds.Top + 62 + riga_altezza * 6)

        End If

        ' Each header is centred by half the difference between the column width and its measured
        ' text.
        For Each icolonne In ListaTaglio.Columns
            size = e.Graphics.MeasureString(icolonne.HeaderText, intestazione)
            c = (icolonne.Width - size.Width) / 2
            Dim Rectangle = New Rectangle(Destra, Secondoriga, icolonne.Width, riga_altezza)
            e.Graphics.DrawRectangle(Pens.Black, Rectangle)
            e.Graphics.DrawString(icolonne.HeaderText, intestazione_bold, Brushes.Black, Destra + c, Secondoriga + 5)
            Destra += icolonne.Width
        Next

        Secondoriga += riga_altezza
        Dim strValue As String = ""
        ' One row of the page goes to the headers, hence righePagina - 2. Index rTotal - 1 is the
        ' grid's new-row placeholder, where printing stops.
        For n = k To (k + righePagina - 2)
            Destra = ((e.MarginBounds.Width - 600) / 2) + e.MarginBounds.Left
            If n = (rTotal - 1) Then
                e.HasMorePages = False
                Exit For
            Else
                For Each jColonne In ListaTaglio.Columns
                    ' A cell holding Nothing compares equal to "" here, so empty result cells
                    ' print blank without reaching ToString.
                    If ListaTaglio.Rows(n).Cells(jColonne.Name).Value <> "" Then
                        strValue = ListaTaglio.Rows(n).Cells(jColonne.Name).Value.ToString
                    Else : strValue = ""
                    End If
                    size = e.Graphics.MeasureString(strValue, intestazione)
                    c = (jColonne.Width - size.Width) / 2
                    Dim Rectangle = New Rectangle(Destra, Secondoriga, jColonne.Width, riga_altezza)
                    e.Graphics.DrawRectangle(Pens.Black, Rectangle)
                    e.Graphics.DrawString(strValue, intestazione, Brushes.Black, Destra + c, Secondoriga + 5)
                    Destra += jColonne.Width
                Next
                k += 1
                Secondoriga += riga_altezza
            End If
        Next
        pagina += 1
        ' More pages while list rows are left: page_number counts every page at this page's height
        ' and with no header row, so it can end the job before the last rows.
        If k < rTotal - 1 Then
            e.HasMorePages = True
            Secondoriga = e.MarginBounds.Top
        Else
            e.HasMorePages = False
            ' Resetting the statics makes the next print job start at the first row with the
            ' first-page layout.
            k = 0
            pagina = 0
        End If
        ' The fonts are created for each page and disposed here.
        intestazione.Dispose()
        intestazione_bold.Dispose()
        titolo.Dispose()
    End Sub

    Private Sub ApriLista()
        Dim rig() As String
        Try
            If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                DatiElenco.Rows.Clear()
                DatiElenco.RowCount = 1
                ListaTaglio.Rows.Clear()
                ListaTaglio.RowCount = 1
                Label2.Text = "Lista di Taglio Ottimizzata: " & System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                testo = My.Computer.FileSystem.ReadAllText(OpenFileDialog1.FileName) 'leggo tutto il testo
                ' Indexes 0 to 8 hold the settings, 9 the DatiElenco marker, size and quantity
                ' pairs start at 10, then come the ListaTaglio marker and six fields per result
                ' row; the trailing "/" leaves an empty last element.
                rig = testo.Split("/")
                ' Setting these boxes raises TextChanged, so BarraUtile recomputes the useful
                ' length when index 6 loads, and index 7 then overwrites it with the saved value.
                For k = 0 To 8
                    Select Case k
                        Case Is = 0
                            txtNTeorico.Text = rig(k)
                        Case Is = 1
                            txtNBarre.Text = rig(k)
                        Case Is = 2
                            txtScartoInizio.Text = rig(k)
                        Case Is = 3
                            txtScarto2Pezzi.Text = rig(k)
                        Case Is = 4
                            txtScartoFine.Text = rig(k)
                        Case Is = 5
                            txtSpessoreLama.Text = rig(k)
                        Case Is = 6
                            txtLunghezzaBarra.Text = rig(k)
                        Case Is = 7
                            txtLunghezzaUtile.Text = rig(k)
                        Case Is = 8
                            cmbTipotaglio.Text = rig(k)
                    End Select
                Next
                Dim i As Integer = 9
                Do
                    i = i + 1
                    ' Pairs start at the even index 10, so the marker also lands on an even index
                    ' and this check keeps it out of the grid. A file without the marker runs past
                    ' the end into the Catch.
                    If i Mod 2 = 0 AndAlso rig(i) <> "ListaTaglio" Then
                        DatiElenco.Rows.Add(rig(i), rig(i + 1))
                    End If

                Loop Until rig(i) = "ListaTaglio"
                ' The cell in edit mode now holds the first loaded size, while its editor still holds
                ' the empty text of the new row: the editor is refreshed so its commit keeps the size.
                DatiElenco.RefreshEdit()
                ' Six fields per row; Length - 2 skips the empty last element. With the marker at
                ' 14 and one row, elements 15 to 20 form the row and 21 is the empty one.
                For k = i + 1 To rig.Length - 2 Step 6
                    ListaTaglio.Rows.Add(rig(k), rig(k + 1), rig(k + 2), rig(k + 3), rig(k + 4), rig(k + 5))
                Next
                Me.Text = "Ottimizza: " & System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
            End If
        Catch ex As Exception
            MessageBox.Show("Errore caricamento file!", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub SalvaLista()
        testo = Nothing
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' An empty text equals Nothing in VB, so an empty count is written as a single space.
            If txtNTeorico.Text = Nothing Then
                testo &= " /"
            Else
                testo &= txtNTeorico.Text & "/"
            End If
            If txtNBarre.Text = Nothing Then
                testo &= " /"
            Else
                testo &= txtNBarre.Text & "/"
            End If
            testo &= txtScartoInizio.Text & "/"
            testo &= txtScarto2Pezzi.Text & "/"
            testo &= txtScartoFine.Text & "/"
            testo &= txtSpessoreLama.Text & "/"
            testo &= txtLunghezzaBarra.Text & "/"
            testo &= txtLunghezzaUtile.Text & "/"
            testo &= cmbTipotaglio.Text & "/"
            testo &= "DatiElenco/"
            ' Count - 2 skips the grid's new-row placeholder; a cell holding Nothing yields an
            ' empty field.
            For i = 0 To DatiElenco.Rows.Count - 2
                testo &= CStr(DatiElenco.Rows(i).Cells(0).Value) & "/"
                testo &= CStr(DatiElenco.Rows(i).Cells(1).Value) & "/"
            Next
            testo &= "ListaTaglio/"
            For n = 0 To ListaTaglio.Rows.Count - 2
                ' Each cell writes exactly one field, a space when empty, so every row keeps the
                ' six fields ApriLista reads, including a pattern's follow-on rows with empty
                ' bar-count cells.
                If ListaTaglio.Rows(n).Cells(0).Value = Nothing Then
                    testo &= " /"
                Else
                    testo &= ListaTaglio.Rows(n).Cells(0).Value.ToString & "/"
                End If
                If ListaTaglio.Rows(n).Cells(1).Value = Nothing Then
                    testo &= " /"
                Else
                    testo &= ListaTaglio.Rows(n).Cells(1).Value.ToString & "/"
                End If
                If ListaTaglio.Rows(n).Cells(2).Value = Nothing Then
                    testo &= " /"
                Else
                    testo = testo & ListaTaglio.Rows(n).Cells(2).Value.ToString & "/"
                End If
                If ListaTaglio.Rows(n).Cells(3).Value = Nothing Then
                    testo &= " /"
                Else
                    testo = testo & ListaTaglio.Rows(n).Cells(3).Value.ToString & "/"
                End If
                If ListaTaglio.Rows(n).Cells(4).Value = Nothing Then
                    testo &= " /"
                Else
                    testo = testo & ListaTaglio.Rows(n).Cells(4).Value.ToString & "/"
                End If
                If ListaTaglio.Rows(n).Cells(5).Value = Nothing Then
                    testo &= " /"
                Else
                    testo = testo & ListaTaglio.Rows(n).Cells(5).Value.ToString & "/"
                End If

            Next
            ' False overwrites any existing file with the new text.
            My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, testo, False)
            Me.Text = "Ottimizza: " & System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
            Label2.Text = "Lista di Taglio Ottimizzata: " & System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)

        End If
    End Sub

End Class
