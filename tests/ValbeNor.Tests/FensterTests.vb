''' <summary>
''' Tests for the small windows: progress counting and cancel, FrmMsg results, the error window's
''' text, refused licences, the order form's name check, the price label and the about box. Windows
''' opened by a call or menu click are answered through Antworte, registered beforehand. Each answer
''' reads or sets controls and then closes the window with its own buttons.
''' </summary>
Public Class FensterTests
    <Fact>
    Public Sub FortschrittZähltBisMaximumUndNimmtAbbruch()
        Ausführen(Sub()
                      ' check shows the window for 21 new pictures and calls Erhöhe twice for each.
                      Dim ordner As String = NeuerOrdner("FensterTestsFortschritt")
                      For i As Integer = 1 To 21
                          NeuesBild(ordner, "f" & i & ".jpg")
                      Next
                      ' Default instance from My.Forms. The asserts after PaintInit read its bar,
                      ' so the program must step this same instance.
                      Dim f As FormFortschritt = Global.ValbeNor.My.MyProject.Forms.FormFortschritt
                      foto.PaintInit(ordner)
                      Assert.Equal(21, db.Bilderliste.Count)
                      ' 21 pictures at two Erhöhe calls each would be 42 steps, but Erhöhe stops
                      ' at Maximum, so Value ends at 21.
                      Assert.Equal(21, f.ProgressBar1.Maximum)
                      Assert.Equal(21, f.ProgressBar1.Value)
                      ' Fetched again after PaintInit, as the window shown there may be closed by
                      ' now.
                      Dim g As FormFortschritt = Global.ValbeNor.My.MyProject.Forms.FormFortschritt
                      g.ButtonAbbruch.Visible = True
                      g.Show()
                      Assert.False(g.abbruch)
                      ' The click only sets abbruch and leaves the window open, so the test closes
                      ' it.
                      g.ButtonAbbruch.PerformClick()
                      Assert.True(g.abbruch)
                      g.Close()
                  End Sub)
    End Sub

    <Fact>
    Public Sub MsgGibtEingabeZurückUndNachAbbruchLeer()
        Ausführen(Sub()
                      ' Two answers in call order: the first MSG gets OK with "Rom", the second
                      ' gets Abbruch, which FrmMsg answers by clearing the box.
                      Antworte(Sub(f)
                                   CType(f, FrmMsg).TextBoxEingabe.Text = "Rom"
                                   CType(f, FrmMsg).ButtonOk.PerformClick()
                               End Sub)
                      Antworte(Sub(f)
                                   CType(f, FrmMsg).TextBoxEingabe.Text = "Rom"
                                   CType(f, FrmMsg).ButtonAbbruch.PerformClick()
                               End Sub)
                      Assert.Equal("Rom", sf.MSG("Titel", "Name?", ClassSF.MyMessageBox.Input))
                      Assert.Equal("", sf.MSG("Titel", "Name?", ClassSF.MyMessageBox.InputAbbruch))
                  End Sub)
    End Sub

    <Fact>
    Public Sub FehlerZeigtRoutineUndMeldung()
        Ausführen(Sub()
                      Dim text As String = ""
                      ' The error window's text is read before OK closes it.
                      Antworte(Sub(f)
                                   text = CType(f, FormFehler).TextBox1.Text
                                   CType(f, FormFehler).ButtonOk.PerformClick()
                               End Sub)
                      ' The text must contain the routine after "Routine: " and the message
                      ' itself.
                      sf.Fehler("Datei kaputt", "FensterTestsRoutine")
                      Assert.Contains("Routine: FensterTestsRoutine", text)
                      Assert.Contains("Datei kaputt", text)
                  End Sub)
    End Sub

    <Fact>
    Public Sub FreischaltenMitFalschemCodeBleibtDemoversion()
        Ausführen(Sub()
                      ' "12" gives a refused key, "1234" makes Lizenz throw: both are refused.
                      Dim offen As New List(Of Boolean)
                      ' The licence dialog's steps are posted with BeginInvoke, so they run while
                      ' the dialog opened by the menu click below is up.
                      Antworte(Sub(f) f.BeginInvoke(New MethodInvoker(Sub()
                                       Dim w As FrmFreischalten = CType(f, FrmFreischalten)
                                       For Each renr As String In {"12", "1234"}
                                           ' Each try first registers OK for the warning box that
                                           ' a refused licence brings.
                                           Antworte(Sub(m) m.DialogResult = DialogResult.OK)
                                           w.TextBoxRechnungsnummer.Text = renr
                                           w.TextBoxCode.Text = "ABC"
                                           w.TextBoxKey.Text = "0123456789ABCDEF"
                                           w.ButtonOk.PerformClick()
                                           ' Visible stays True after a refusal, since
                                           ' DialogResult is set only on success.
                                           offen.Add(w.Visible)
                                       Next
                                       ' Abbruch sets DialogResult Cancel, which closes the dialog
                                       ' and lets the menu click return.
                                       w.ButtonAbbruch.PerformClick()
                                   End Sub)))
                      Haupt.FreischaltenLizenzcodesEingebenToolStripMenuItem.PerformClick()
                      ' Both tries left the dialog open, and the program keeps its demo state with
                      ' the order and unlock items still available.
                      Assert.Equal({True, True}, offen)
                      Assert.False(sf.vollversion)
                      Assert.False(foto.Vollversion)
                      Assert.True(Haupt.VollversionBestellenToolStripMenuItem.Available)
                      Assert.True(Haupt.FreischaltenLizenzcodesEingebenToolStripMenuItem.Available)
                  End Sub)
    End Sub

    <Fact>
    Public Sub BestellformularVerweigertLeerenNamen()
        Ausführen(Sub()
                      Dim offen As Boolean
                      Antworte(Sub(f) f.BeginInvoke(New MethodInvoker(Sub()
                                       Dim w As FrmOrder2 = CType(f, FrmOrder2)
                                       Antworte(Sub(m) m.DialogResult = DialogResult.OK)
                                       ' A single blank is trimmed to empty, so the warning
                                       ' appears and the form stays open.
                                       w.TextBoxName.Text = " "
                                       w.ButtonSenden.PerformClick()
                                       offen = w.Visible
                                       w.ButtonAbbruch.PerformClick()
                                   End Sub)))
                      Haupt.VollversionBestellenToolStripMenuItem.PerformClick()
                      Assert.True(offen)
                  End Sub)
    End Sub

    <Fact>
    Public Sub PreisübersichtZeigtPreis()
        Ausführen(Sub()
                      Dim preis As String = ""
                      Antworte(Sub(f)
                                   ' The label is read before OK closes the window.
                                   preis = CType(f, FrmOrder1).LabelPreis.Text
                                   CType(f, FrmOrder1).ButtonOk.PerformClick()
                               End Sub)
                      Haupt.BestellinformationPreiseToolStripMenuItem.PerformClick()
                      ' The de-DE format gives a decimal comma, as in "13,90".
                      Assert.Contains("13,90", preis)
                  End Sub)
    End Sub

    <Fact>
    Public Sub InfoZeigtProduktUndVersion()
        Ausführen(Sub()
                      Dim texte As String = ""
                      Antworte(Sub(f)
                                   ' Both labels are joined with "|" so one Assert checks them
                                   ' together.
                                   texte = CType(f, FormInfo).LabelProdukt.Text & "|" & CType(f, FormInfo).LabelVersion.Text
                                   CType(f, FormInfo).ButtonOk.PerformClick()
                               End Sub)
                      Haupt.InfoToolStripMenuItem1.PerformClick()
                      ' The expected version is read from the assembly that holds FormMain.
                      Assert.Equal("ValbeNor|Version " & GetType(FormMain).Assembly.GetName().Version.ToString(), texte)
                  End Sub)
    End Sub
End Class
