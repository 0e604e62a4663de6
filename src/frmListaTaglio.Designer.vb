<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListaTaglio
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'È possibile modificarla mediante l'utilizzo di Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListaTaglio))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbNuovo = New System.Windows.Forms.ToolStripButton()
        Me.tsbApri = New System.Windows.Forms.ToolStripButton()
        Me.tsbSalva = New System.Windows.Forms.ToolStripButton()
        Me.tsbStampa = New System.Windows.Forms.ToolStripButton()
        Me.tsbEsci = New System.Windows.Forms.ToolStripButton()
        Me.lblNTeorico = New System.Windows.Forms.Label()
        Me.lblNCalcolato = New System.Windows.Forms.Label()
        Me.lblLunghezzaBarra = New System.Windows.Forms.Label()
        Me.lblSpessoreLama = New System.Windows.Forms.Label()
        Me.lblScarto2Pezzi = New System.Windows.Forms.Label()
        Me.lblScartoInizio = New System.Windows.Forms.Label()
        Me.lblScartoFine = New System.Windows.Forms.Label()
        Me.txtNTeorico = New System.Windows.Forms.TextBox()
        Me.txtNBarre = New System.Windows.Forms.TextBox()
        Me.txtLunghezzaBarra = New System.Windows.Forms.TextBox()
        Me.txtSpessoreLama = New System.Windows.Forms.TextBox()
        Me.txtScarto2Pezzi = New System.Windows.Forms.TextBox()
        Me.txtScartoInizio = New System.Windows.Forms.TextBox()
        Me.txtScartoFine = New System.Windows.Forms.TextBox()
        Me.cmbTipotaglio = New System.Windows.Forms.ComboBox()
        Me.DatiElenco = New System.Windows.Forms.DataGridView()
        Me.Misura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Quantità = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOttimizza = New System.Windows.Forms.Button()
        Me.lblTipoTaglio = New System.Windows.Forms.Label()
        Me.ListaTaglio = New System.Windows.Forms.DataGridView()
        Me.NumBarre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TipoTaglio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LunghBarra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ScartoBarra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MisuraTaglio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantitàTaglio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtLunghezzaUtile = New System.Windows.Forms.TextBox()
        Me.lblLunghezzaUtile = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DatiElenco, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ListaTaglio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuovo, Me.tsbApri, Me.tsbSalva, Me.tsbStampa, Me.tsbEsci})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(981, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbNuovo
        '
        Me.tsbNuovo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNuovo.Image = CType(resources.GetObject("tsbNuovo.Image"), System.Drawing.Image)
        Me.tsbNuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNuovo.Name = "tsbNuovo"
        Me.tsbNuovo.Size = New System.Drawing.Size(23, 22)
        Me.tsbNuovo.Text = "&Nuovo"
        '
        'tsbApri
        '
        Me.tsbApri.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbApri.Image = CType(resources.GetObject("tsbApri.Image"), System.Drawing.Image)
        Me.tsbApri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbApri.Name = "tsbApri"
        Me.tsbApri.Size = New System.Drawing.Size(23, 22)
        Me.tsbApri.Text = "&Apri"
        '
        'tsbSalva
        '
        Me.tsbSalva.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSalva.Image = CType(resources.GetObject("tsbSalva.Image"), System.Drawing.Image)
        Me.tsbSalva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalva.Name = "tsbSalva"
        Me.tsbSalva.Size = New System.Drawing.Size(23, 22)
        Me.tsbSalva.Text = "&Salva"
        '
        'tsbStampa
        '
        Me.tsbStampa.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbStampa.Image = CType(resources.GetObject("tsbStampa.Image"), System.Drawing.Image)
        Me.tsbStampa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStampa.Name = "tsbStampa"
        Me.tsbStampa.Size = New System.Drawing.Size(23, 22)
        Me.tsbStampa.Text = "&Stampa"
        '
        'tsbEsci
        '
        Me.tsbEsci.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbEsci.Image = CType(resources.GetObject("tsbEsci.Image"), System.Drawing.Image)
        Me.tsbEsci.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEsci.Name = "tsbEsci"
        Me.tsbEsci.Size = New System.Drawing.Size(31, 22)
        Me.tsbEsci.Text = "Esci"
        '
        'lblNTeorico
        '
        Me.lblNTeorico.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblNTeorico.AutoSize = True
        Me.lblNTeorico.Location = New System.Drawing.Point(4, 7)
        Me.lblNTeorico.Name = "lblNTeorico"
        Me.lblNTeorico.Size = New System.Drawing.Size(89, 13)
        Me.lblNTeorico.TabIndex = 1
        Me.lblNTeorico.Text = "N° Barre Teorico:"
        '
        'lblNCalcolato
        '
        Me.lblNCalcolato.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblNCalcolato.AutoSize = True
        Me.lblNCalcolato.Location = New System.Drawing.Point(4, 32)
        Me.lblNCalcolato.Name = "lblNCalcolato"
        Me.lblNCalcolato.Size = New System.Drawing.Size(97, 13)
        Me.lblNCalcolato.TabIndex = 2
        Me.lblNCalcolato.Text = "N° Barre Calcolato:"
        '
        'lblLunghezzaBarra
        '
        Me.lblLunghezzaBarra.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblLunghezzaBarra.AutoSize = True
        Me.lblLunghezzaBarra.Location = New System.Drawing.Point(4, 152)
        Me.lblLunghezzaBarra.Name = "lblLunghezzaBarra"
        Me.lblLunghezzaBarra.Size = New System.Drawing.Size(115, 13)
        Me.lblLunghezzaBarra.TabIndex = 7
        Me.lblLunghezzaBarra.Text = "Lunghezza Barra (mm):"
        '
        'lblSpessoreLama
        '
        Me.lblSpessoreLama.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSpessoreLama.AutoSize = True
        Me.lblSpessoreLama.Location = New System.Drawing.Point(4, 128)
        Me.lblSpessoreLama.Name = "lblSpessoreLama"
        Me.lblSpessoreLama.Size = New System.Drawing.Size(108, 13)
        Me.lblSpessoreLama.TabIndex = 6
        Me.lblSpessoreLama.Text = "Spessore Lama (mm):"
        '
        'lblScarto2Pezzi
        '
        Me.lblScarto2Pezzi.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblScarto2Pezzi.AutoSize = True
        Me.lblScarto2Pezzi.Location = New System.Drawing.Point(4, 80)
        Me.lblScarto2Pezzi.Name = "lblScarto2Pezzi"
        Me.lblScarto2Pezzi.Size = New System.Drawing.Size(117, 13)
        Me.lblScarto2Pezzi.TabIndex = 4
        Me.lblScarto2Pezzi.Text = "Scarto fra 2 pezzi (mm):"
        '
        'lblScartoInizio
        '
        Me.lblScartoInizio.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblScartoInizio.AutoSize = True
        Me.lblScartoInizio.Location = New System.Drawing.Point(4, 56)
        Me.lblScartoInizio.Name = "lblScartoInizio"
        Me.lblScartoInizio.Size = New System.Drawing.Size(101, 13)
        Me.lblScartoInizio.TabIndex = 3
        Me.lblScartoInizio.Text = "Scarto Iniziale (mm):"
        '
        'lblScartoFine
        '
        Me.lblScartoFine.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblScartoFine.AutoSize = True
        Me.lblScartoFine.Location = New System.Drawing.Point(4, 104)
        Me.lblScartoFine.Name = "lblScartoFine"
        Me.lblScartoFine.Size = New System.Drawing.Size(97, 13)
        Me.lblScartoFine.TabIndex = 5
        Me.lblScartoFine.Text = "Scarto Finale (mm):"
        '
        'txtNTeorico
        '
        Me.txtNTeorico.AccessibleName = "tt"
        Me.txtNTeorico.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtNTeorico.BackColor = System.Drawing.Color.White
        Me.txtNTeorico.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNTeorico.Location = New System.Drawing.Point(134, 7)
        Me.txtNTeorico.Name = "txtNTeorico"
        Me.txtNTeorico.ReadOnly = True
        Me.txtNTeorico.Size = New System.Drawing.Size(124, 13)
        Me.txtNTeorico.TabIndex = 10
        Me.txtNTeorico.TabStop = False
        Me.txtNTeorico.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNBarre
        '
        Me.txtNBarre.AccessibleName = "ttt"
        Me.txtNBarre.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtNBarre.BackColor = System.Drawing.Color.White
        Me.txtNBarre.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNBarre.Location = New System.Drawing.Point(134, 32)
        Me.txtNBarre.Name = "txtNBarre"
        Me.txtNBarre.ReadOnly = True
        Me.txtNBarre.Size = New System.Drawing.Size(124, 13)
        Me.txtNBarre.TabIndex = 11
        Me.txtNBarre.TabStop = False
        Me.txtNBarre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLunghezzaBarra
        '
        Me.txtLunghezzaBarra.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtLunghezzaBarra.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLunghezzaBarra.Location = New System.Drawing.Point(134, 152)
        Me.txtLunghezzaBarra.Name = "txtLunghezzaBarra"
        Me.txtLunghezzaBarra.Size = New System.Drawing.Size(124, 13)
        Me.txtLunghezzaBarra.TabIndex = 16
        Me.txtLunghezzaBarra.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSpessoreLama
        '
        Me.txtSpessoreLama.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSpessoreLama.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSpessoreLama.Location = New System.Drawing.Point(134, 128)
        Me.txtSpessoreLama.Name = "txtSpessoreLama"
        Me.txtSpessoreLama.Size = New System.Drawing.Size(124, 13)
        Me.txtSpessoreLama.TabIndex = 15
        Me.txtSpessoreLama.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtScarto2Pezzi
        '
        Me.txtScarto2Pezzi.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtScarto2Pezzi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtScarto2Pezzi.Location = New System.Drawing.Point(134, 80)
        Me.txtScarto2Pezzi.Name = "txtScarto2Pezzi"
        Me.txtScarto2Pezzi.Size = New System.Drawing.Size(124, 13)
        Me.txtScarto2Pezzi.TabIndex = 13
        Me.txtScarto2Pezzi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtScartoInizio
        '
        Me.txtScartoInizio.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtScartoInizio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtScartoInizio.Location = New System.Drawing.Point(134, 56)
        Me.txtScartoInizio.Name = "txtScartoInizio"
        Me.txtScartoInizio.Size = New System.Drawing.Size(124, 13)
        Me.txtScartoInizio.TabIndex = 12
        Me.txtScartoInizio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtScartoFine
        '
        Me.txtScartoFine.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtScartoFine.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtScartoFine.Location = New System.Drawing.Point(134, 104)
        Me.txtScartoFine.Name = "txtScartoFine"
        Me.txtScartoFine.Size = New System.Drawing.Size(124, 13)
        Me.txtScartoFine.TabIndex = 14
        Me.txtScartoFine.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbTipotaglio
        '
        Me.cmbTipotaglio.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cmbTipotaglio.FormattingEnabled = True
        Me.cmbTipotaglio.Items.AddRange(New Object() {"Taglio 45° - 45°", "Taglio 45° - 90°", "Taglio 90° - 45°", "Taglio 90° - 90°"})
        Me.cmbTipotaglio.Location = New System.Drawing.Point(134, 198)
        Me.cmbTipotaglio.Name = "cmbTipotaglio"
        Me.cmbTipotaglio.Size = New System.Drawing.Size(124, 21)
        Me.cmbTipotaglio.TabIndex = 18
        Me.cmbTipotaglio.Text = "Taglio 45° - 45°"
        '
        'DatiElenco
        '
        Me.DatiElenco.AllowUserToResizeColumns = False
        Me.DatiElenco.AllowUserToResizeRows = False
        Me.DatiElenco.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DatiElenco.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DatiElenco.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DatiElenco.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Misura, Me.Quantità})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DatiElenco.DefaultCellStyle = DataGridViewCellStyle8
        Me.DatiElenco.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DatiElenco.Location = New System.Drawing.Point(17, 310)
        Me.DatiElenco.Name = "DatiElenco"
        Me.DatiElenco.Size = New System.Drawing.Size(262, 187)
        Me.DatiElenco.TabIndex = 19
        '
        'Misura
        '
        Me.Misura.HeaderText = "Misura (mm)"
        Me.Misura.Name = "Misura"
        '
        'Quantità
        '
        Me.Quantità.HeaderText = "Quantità"
        Me.Quantità.Name = "Quantità"
        '
        'btnOttimizza
        '
        Me.btnOttimizza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOttimizza.Location = New System.Drawing.Point(17, 503)
        Me.btnOttimizza.Name = "btnOttimizza"
        Me.btnOttimizza.Size = New System.Drawing.Size(262, 40)
        Me.btnOttimizza.TabIndex = 20
        Me.btnOttimizza.TabStop = False
        Me.btnOttimizza.Text = "&Ottimizza"
        Me.btnOttimizza.UseVisualStyleBackColor = True
        '
        'lblTipoTaglio
        '
        Me.lblTipoTaglio.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblTipoTaglio.AutoSize = True
        Me.lblTipoTaglio.Location = New System.Drawing.Point(4, 201)
        Me.lblTipoTaglio.Name = "lblTipoTaglio"
        Me.lblTipoTaglio.Size = New System.Drawing.Size(60, 13)
        Me.lblTipoTaglio.TabIndex = 9
        Me.lblTipoTaglio.Text = "Tipo Taglio"
        '
        'ListaTaglio
        '
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListaTaglio.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.ListaTaglio.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ListaTaglio.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.ListaTaglio.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ListaTaglio.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NumBarre, Me.TipoTaglio, Me.LunghBarra, Me.ScartoBarra, Me.MisuraTaglio, Me.QuantitàTaglio})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ListaTaglio.DefaultCellStyle = DataGridViewCellStyle1
        Me.ListaTaglio.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.ListaTaglio.Location = New System.Drawing.Point(304, 310)
        Me.ListaTaglio.MultiSelect = False
        Me.ListaTaglio.Name = "ListaTaglio"
        Me.ListaTaglio.ReadOnly = True
        Me.ListaTaglio.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ListaTaglio.Size = New System.Drawing.Size(662, 233)
        Me.ListaTaglio.TabIndex = 22
        Me.ListaTaglio.TabStop = False
        '
        'NumBarre
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.NumBarre.DefaultCellStyle = DataGridViewCellStyle2
        Me.NumBarre.HeaderText = "N° Barre"
        Me.NumBarre.Name = "NumBarre"
        Me.NumBarre.ReadOnly = True
        Me.NumBarre.Width = 80
        '
        'TipoTaglio
        '
        Me.TipoTaglio.HeaderText = "Tipo di Taglio"
        Me.TipoTaglio.Name = "TipoTaglio"
        Me.TipoTaglio.ReadOnly = True
        '
        'LunghBarra
        '
        Me.LunghBarra.HeaderText = "Lungh.Barra (mm)"
        Me.LunghBarra.Name = "LunghBarra"
        Me.LunghBarra.ReadOnly = True
        Me.LunghBarra.Width = 120
        '
        'ScartoBarra
        '
        Me.ScartoBarra.HeaderText = "Scarto Barra (mm)"
        Me.ScartoBarra.Name = "ScartoBarra"
        Me.ScartoBarra.ReadOnly = True
        Me.ScartoBarra.Width = 120
        '
        'MisuraTaglio
        '
        Me.MisuraTaglio.HeaderText = "Misura (mm)"
        Me.MisuraTaglio.Name = "MisuraTaglio"
        Me.MisuraTaglio.ReadOnly = True
        '
        'QuantitàTaglio
        '
        Me.QuantitàTaglio.HeaderText = "Quantità"
        Me.QuantitàTaglio.Name = "QuantitàTaglio"
        Me.QuantitàTaglio.ReadOnly = True
        Me.QuantitàTaglio.Width = 80
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 268)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(263, 31)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Inserimento Dati:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(301, 268)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(361, 31)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Lista di Taglio Ottimizzata:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtLunghezzaUtile, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lblLunghezzaUtile, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.txtNTeorico, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNTeorico, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtNBarre, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCalcolato, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtScartoInizio, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTipoTaglio, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.txtScarto2Pezzi, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbTipotaglio, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.txtScartoFine, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSpessoreLama, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLunghezzaBarra, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblScartoInizio, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblScarto2Pezzi, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSpessoreLama, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblLunghezzaBarra, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblScartoFine, 0, 4)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(17, 36)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(262, 221)
        Me.TableLayoutPanel1.TabIndex = 29
        '
        'txtLunghezzaUtile
        '
        Me.txtLunghezzaUtile.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtLunghezzaUtile.BackColor = System.Drawing.Color.White
        Me.txtLunghezzaUtile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLunghezzaUtile.Location = New System.Drawing.Point(134, 176)
        Me.txtLunghezzaUtile.Name = "txtLunghezzaUtile"
        Me.txtLunghezzaUtile.ReadOnly = True
        Me.txtLunghezzaUtile.Size = New System.Drawing.Size(124, 13)
        Me.txtLunghezzaUtile.TabIndex = 17
        Me.txtLunghezzaUtile.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLunghezzaUtile
        '
        Me.lblLunghezzaUtile.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblLunghezzaUtile.AutoSize = True
        Me.lblLunghezzaUtile.Location = New System.Drawing.Point(4, 176)
        Me.lblLunghezzaUtile.Name = "lblLunghezzaUtile"
        Me.lblLunghezzaUtile.Size = New System.Drawing.Size(111, 13)
        Me.lblLunghezzaUtile.TabIndex = 8
        Me.lblLunghezzaUtile.Text = "Lunghezza Utile (mm):"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(304, 36)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(662, 220)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 27
        Me.PictureBox1.TabStop = False
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "txt"
        Me.SaveFileDialog1.Filter = "Text Files(*.txt)|*.txt|All files (*.*)|*.*"
        Me.SaveFileDialog1.Title = "Salva Lista di Taglio"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "txt"
        Me.OpenFileDialog1.Filter = "Text Files(*.txt)|*.txt|All files (*.*)|*.*"
        Me.OpenFileDialog1.Title = "Apro Lista di Taglio"
        '
        'frmListaTaglio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(981, 555)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListaTaglio)
        Me.Controls.Add(Me.btnOttimizza)
        Me.Controls.Add(Me.DatiElenco)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmListaTaglio"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ottimizza"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DatiElenco, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ListaTaglio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblNTeorico As System.Windows.Forms.Label
    Friend WithEvents lblNCalcolato As System.Windows.Forms.Label
    Friend WithEvents lblLunghezzaBarra As System.Windows.Forms.Label
    Friend WithEvents lblSpessoreLama As System.Windows.Forms.Label
    Friend WithEvents lblScarto2Pezzi As System.Windows.Forms.Label
    Friend WithEvents lblScartoInizio As System.Windows.Forms.Label
    Friend WithEvents lblScartoFine As System.Windows.Forms.Label
    Friend WithEvents txtNTeorico As System.Windows.Forms.TextBox
    Friend WithEvents txtNBarre As System.Windows.Forms.TextBox
    Friend WithEvents txtLunghezzaBarra As System.Windows.Forms.TextBox
    Friend WithEvents txtSpessoreLama As System.Windows.Forms.TextBox
    Friend WithEvents txtScarto2Pezzi As System.Windows.Forms.TextBox
    Friend WithEvents txtScartoInizio As System.Windows.Forms.TextBox
    Friend WithEvents txtScartoFine As System.Windows.Forms.TextBox
    Friend WithEvents cmbTipotaglio As System.Windows.Forms.ComboBox
    Friend WithEvents DatiElenco As System.Windows.Forms.DataGridView
    Friend WithEvents btnOttimizza As System.Windows.Forms.Button
    Friend WithEvents lblTipoTaglio As System.Windows.Forms.Label
    Friend WithEvents ListaTaglio As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Misura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Quantità As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtLunghezzaUtile As System.Windows.Forms.TextBox
    Friend WithEvents lblLunghezzaUtile As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tsbNuovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbStampa As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEsci As System.Windows.Forms.ToolStripButton
    Friend WithEvents NumBarre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TipoTaglio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LunghBarra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ScartoBarra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MisuraTaglio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantitàTaglio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsbApri As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSalva As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Private WithEvents docToPrint As New System.Drawing.Printing.PrintDocument
    Friend PrintDialog1 As New PrintDialog

End Class
