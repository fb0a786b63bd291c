<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CF_PI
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CF_PI))
    Me.txtDato = New System.Windows.Forms.TextBox
    Me.lbl1 = New System.Windows.Forms.Label
    Me.rdbCF = New System.Windows.Forms.RadioButton
    Me.rdbPI = New System.Windows.Forms.RadioButton
    Me.btnVerifica = New System.Windows.Forms.Button
    Me.btnEsci = New System.Windows.Forms.Button
    Me.lblRisultato = New System.Windows.Forms.Label
    Me.lnkW = New System.Windows.Forms.LinkLabel
    Me.SuspendLayout()
    '
    'txtDato
    '
    Me.txtDato.Location = New System.Drawing.Point(18, 33)
    Me.txtDato.Name = "txtDato"
    Me.txtDato.Size = New System.Drawing.Size(256, 20)
    Me.txtDato.TabIndex = 0
    '
    'lbl1
    '
    Me.lbl1.AutoSize = True
    Me.lbl1.Location = New System.Drawing.Point(18, 12)
    Me.lbl1.Name = "lbl1"
    Me.lbl1.Size = New System.Drawing.Size(256, 13)
    Me.lbl1.TabIndex = 0
    Me.lbl1.Text = "Inserisci il Codice Fiscale o la Partita Iva da verificare"
    '
    'rdbCF
    '
    Me.rdbCF.AutoSize = True
    Me.rdbCF.Checked = True
    Me.rdbCF.Location = New System.Drawing.Point(18, 61)
    Me.rdbCF.Name = "rdbCF"
    Me.rdbCF.Size = New System.Drawing.Size(156, 17)
    Me.rdbCF.TabIndex = 1
    Me.rdbCF.TabStop = True
    Me.rdbCF.Text = "Codice Fiscale (16 caratteri)"
    Me.rdbCF.UseVisualStyleBackColor = True
    '
    'rdbPI
    '
    Me.rdbPI.AutoSize = True
    Me.rdbPI.Location = New System.Drawing.Point(18, 86)
    Me.rdbPI.Name = "rdbPI"
    Me.rdbPI.Size = New System.Drawing.Size(117, 17)
    Me.rdbPI.TabIndex = 2
    Me.rdbPI.Text = "Partita Iva (11 cifre)"
    Me.rdbPI.UseVisualStyleBackColor = True
    '
    'btnVerifica
    '
    Me.btnVerifica.Location = New System.Drawing.Point(109, 178)
    Me.btnVerifica.Name = "btnVerifica"
    Me.btnVerifica.Size = New System.Drawing.Size(75, 23)
    Me.btnVerifica.TabIndex = 3
    Me.btnVerifica.Text = "Verifica"
    Me.btnVerifica.UseVisualStyleBackColor = True
    '
    'btnEsci
    '
    Me.btnEsci.Location = New System.Drawing.Point(199, 178)
    Me.btnEsci.Name = "btnEsci"
    Me.btnEsci.Size = New System.Drawing.Size(75, 23)
    Me.btnEsci.TabIndex = 4
    Me.btnEsci.Text = "Esci"
    Me.btnEsci.UseVisualStyleBackColor = True
    '
    'lblRisultato
    '
    Me.lblRisultato.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblRisultato.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
    Me.lblRisultato.Location = New System.Drawing.Point(18, 112)
    Me.lblRisultato.Name = "lblRisultato"
    Me.lblRisultato.Size = New System.Drawing.Size(256, 53)
    Me.lblRisultato.TabIndex = 6
    Me.lblRisultato.Text = "Risultato..."
    Me.lblRisultato.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'lnkW
    '
    Me.lnkW.AutoSize = True
    Me.lnkW.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lnkW.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
    Me.lnkW.LinkColor = System.Drawing.Color.Blue
    Me.lnkW.Location = New System.Drawing.Point(16, 184)
    Me.lnkW.Name = "lnkW"
    Me.lnkW.Size = New System.Drawing.Size(77, 12)
    Me.lnkW.TabIndex = 10
    Me.lnkW.TabStop = True
    Me.lnkW.Text = "CFPI-TOOLS.example"
    Me.lnkW.VisitedLinkColor = System.Drawing.Color.Blue
    '
    'CF_PI
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(292, 213)
    Me.Controls.Add(Me.lnkW)
    Me.Controls.Add(Me.lblRisultato)
    Me.Controls.Add(Me.btnEsci)
    Me.Controls.Add(Me.btnVerifica)
    Me.Controls.Add(Me.rdbPI)
    Me.Controls.Add(Me.rdbCF)
    Me.Controls.Add(Me.lbl1)
    Me.Controls.Add(Me.txtDato)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.Name = "CF_PI"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Verifica CF e PI"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents txtDato As System.Windows.Forms.TextBox
  Friend WithEvents lbl1 As System.Windows.Forms.Label
  Friend WithEvents rdbCF As System.Windows.Forms.RadioButton
  Friend WithEvents rdbPI As System.Windows.Forms.RadioButton
  Friend WithEvents btnVerifica As System.Windows.Forms.Button
  Friend WithEvents btnEsci As System.Windows.Forms.Button
  Friend WithEvents lblRisultato As System.Windows.Forms.Label
  Friend WithEvents lnkW As System.Windows.Forms.LinkLabel

End Class
