Imports System.Reflection

''' <summary>
''' Drives the main form as its user would. Under Mono message boxes and file dialogs are managed
''' modal forms, so a timer on the test's thread finds each one and answers it.
''' </summary>
Friend Module Utente

    Private Const Privati As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    ''' <summary>Shows a new main form; an exception in one of its handlers fails the test.</summary>
    Function NuovaFinestra() As frmListaTaglio
        RemoveHandler Application.ThreadException, AddressOf Rilancia
        AddHandler Application.ThreadException, AddressOf Rilancia
        Dim f As New frmListaTaglio
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Sub Rilancia(sender As Object, e As Threading.ThreadExceptionEventArgs)
        Throw New InvalidOperationException("Eccezione in un gestore della finestra", e.Exception)
    End Sub

    ''' <summary>
    ''' Runs azione and answers the dialogs it opens, in order: a message box is closed with the next
    ''' answer, a DialogResult; a file dialog gets the next answer, a path, as its file name and is
    ''' confirmed, or is cancelled by DialogResult.Cancel. A message box beyond the answers is
    ''' cancelled. Returns the texts of the message boxes in the order shown.
    ''' </summary>
    Function Rispondi(azione As Action, ParamArray risposte() As Object) As List(Of String)
        Dim testi As New List(Of String)
        Dim coda As New Queue(Of Object)(risposte)
        Using orologio As New Timer With {.Interval = 20}
            AddHandler orologio.Tick,
                Sub()
                    Dim f = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible)
                    Dim risposta = If(coda.Count > 0, coda.Peek(), DialogResult.Cancel)
                    Select Case f.GetType().Name
                        Case "MessageBoxForm"
                            testi.Add(CStr(f.GetType().GetField("msgbox_text", Privati).GetValue(f)))
                            f.DialogResult = CType(risposta, DialogResult)
                        Case "DialogForm"
                            Dim dialogo = f.GetType().GetField("owner", Privati).GetValue(f)
                            Dim pulsante = If(TypeOf risposta Is String, "openSaveButton", "cancelButton")
                            CType(GetType(FileDialog).GetField("fileNameComboBox", Privati).GetValue(dialogo), ComboBox).Text = TryCast(risposta, String)
                            CType(GetType(FileDialog).GetField(pulsante, Privati).GetValue(dialogo), Button).PerformClick()
                        Case Else
                            Return
                    End Select
                    If coda.Count > 0 Then coda.Dequeue()
                End Sub
            orologio.Start()
            azione()
            ' A dialog may still come from work the form queued for later.
            Dim limite = Date.Now.AddSeconds(10)
            Do While coda.Count > 0 AndAlso Date.Now < limite
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop
        End Using
        Application.DoEvents()
        Assert.Empty(coda)
        Return testi
    End Function

    ''' <summary>Types testo into the grid's current cell and presses Tab, as the keyboard does.</summary>
    Sub Scrivi(griglia As DataGridView, testo As String)
        griglia.Focus()
        griglia.BeginEdit(True)
        griglia.EditingControl.Text = testo
        GetType(DataGridView).GetMethod("ProcessDialogKey", Privati).Invoke(griglia, {Keys.Tab})
    End Sub

    ''' <summary>The rows of a grid, new row left out, each as its trimmed cells joined by "|".</summary>
    Function Righe(griglia As DataGridView) As List(Of String)
        Return griglia.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).
            Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) Trim(CStr(c.Value))))).ToList()
    End Function

End Module
