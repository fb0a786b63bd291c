''' <summary>
''' Drives the W_cfpi.CF_PI window as a user would. Each check fills txtDato, selects the Codice
''' Fiscale or Partita Iva radio button, clicks btnVerifica and compares lblRisultato with the
''' expected message. One test instead starts the whole application and closes it through btnEsci.
''' The form is shown once in the constructor so its controls are live before any click.
''' </summary>
Public Class CF_PITests
    Private ReadOnly Form As New W_cfpi.CF_PI

    Public Sub New()
        Form.Show()
    End Sub

    ''' <summary>
    ''' Returns the label text rather than a Boolean, so the tests also pin the exact wording,
    ''' including the echoed input.
    ''' </summary>
    Private Function Verifica(ByVal Dato As String, ByVal Scelta As RadioButton) As String
        Form.txtDato.Text = Dato
        Scelta.Checked = True
        Form.btnVerifica.PerformClick()
        Return Form.lblRisultato.Text
    End Function

    <Fact>
    Public Sub StartOpensTheWindowAndEsciEndsTheProgram()
        Dim App As New W_cfpi.My.MyApplication
        Dim Titolo As String = Nothing
        ' The tick can only be handled once App.Run has started the message loop, so the main form
        ' already exists when the lambda reads it; stopping the timer first makes it act once.
        Dim Attesa As New Timer With {.Interval = 200}
        AddHandler Attesa.Tick, Sub()
                                    Attesa.Stop()
                                    Dim Principale = CType(App.ApplicationContext.MainForm, W_cfpi.CF_PI)
                                    Titolo = Principale.Text
                                    Principale.btnEsci.PerformClick()
                                End Sub
        Attesa.Start()
        ' Run returns only when the application ends, so reaching the assert shows that btnEsci
        ' ended it.
        App.Run(New String() {})
        Assert.Equal("Verifica CF e PI", Titolo)
    End Sub

    <Fact>
    Public Sub CodiceFiscaleIsChecked()
        Assert.Equal("Codice Fiscale valido!", Verifica("rssmra80a01h501u", Form.rdbCF))
        ' The check also rewrites the input in upper case.
        Assert.Equal("RSSMRA80A01H501U", Form.txtDato.Text)
        Assert.Equal("Attenzione:" & vbNewLine & "'RSSMRA80A01H501A'" & vbNewLine & "non è un Codice Fiscale valido!", Verifica("RSSMRA80A01H501A", Form.rdbCF))
        Assert.Equal("Attenzione:" & vbNewLine & "'RSSMRA80A01H501UU'" & vbNewLine & "non è un Codice Fiscale valido!", Verifica("RSSMRA80A01H501UU", Form.rdbCF))
        Assert.Equal("Attenzione:" & vbNewLine & "'RSSMRA80A 1H501U'" & vbNewLine & "non è un Codice Fiscale valido!", Verifica("RSSMRA80A 1H501U", Form.rdbCF))
        Assert.Equal("Attenzione:" & vbNewLine & "'RSSM-A80A01H501Y'" & vbNewLine & "non è un Codice Fiscale valido!", Verifica("RSSM-A80A01H501Y", Form.rdbCF))
        Assert.Equal("Attenzione:" & vbNewLine & "Impossibile procedere con il controllo perché non è stato inserito alcun Codice Fiscale!", Verifica("", Form.rdbCF))
    End Sub

    <Fact>
    Public Sub PartitaIvaIsChecked()
        Assert.Equal("Partita Iva valida!", Verifica("12345678960", Form.rdbPI))
        Assert.Equal("Attenzione:" & vbNewLine & "'12345678961'" & vbNewLine & "non è una Partita Iva valida!", Verifica("12345678961", Form.rdbPI))
        ' The lowercase input appears upper-cased in the message.
        Assert.Equal("Attenzione:" & vbNewLine & "'1234567896A'" & vbNewLine & "non è una Partita Iva valida!", Verifica("1234567896a", Form.rdbPI))
        Assert.Equal("Attenzione:" & vbNewLine & "Impossibile procedere con il controllo perché non è stata inserita alcuna Partita Iva!", Verifica("", Form.rdbPI))
    End Sub
End Class
