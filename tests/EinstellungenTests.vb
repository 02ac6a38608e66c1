''' <summary>
''' Drives the settings window through the clock's context menu, as a user would. For each control
''' it checks what is stored in My.Settings, how the clock changes and what the window shows when it
''' is reopened. Each test runs in ImEigenenThread on its own STA thread and starts from
''' Grundeinstellungen. A colour answer is queued with FarbauswahlBeantworten before the click,
''' because the click opens a modal dialog and returns only after that dialog is answered.
''' </summary>
Public Class EinstellungenTests

    ''' <summary>
    ''' The default clock form of the current thread, the same instance that EinstellungenOeffnen
    ''' shows.
    ''' </summary>
    Private ReadOnly Property Uhr As AnalogUhr.AnalogUhr
        Get
            Return AnalogUhr.My.Forms.AnalogUhr
        End Get
    End Property

    <Fact>
    Sub Hintergrundfarbe_wird_gesetzt_gespeichert_und_beim_naechsten_Start_geladen()
        ImEigenenThread(Sub()
            Grundeinstellungen()
            AnalogUhr.My.Settings.Farbverlauf = True
            Dim Fenster = EinstellungenOeffnen()
            FarbauswahlBeantworten(Color.Teal)
            Klicken(Fenster.CckBHintergrund)
            Assert.Equal(Color.Teal.ToArgb, Uhr.PictureBox1.BackColor.ToArgb)
            Assert.Equal(Color.Teal.ToArgb, AnalogUhr.My.Settings.FarbeHintergrund)
            Assert.False(AnalogUhr.My.Settings.Farbverlauf)
            Assert.False(Fenster.TmrHintergrund1.Enabled Or Fenster.TmrHintergrund2.Enabled)
            ' The check box works as a button and is unchecked again after the dialog.
            Assert.False(Fenster.CckBHintergrund.Checked)
        End Sub)
        ' A second thread gets fresh forms, so this part acts like the next program start.
        ImEigenenThread(Sub()
            ' Reload reads the saved values back, so the check passes only if the first part
            ' really saved the colour.
            AnalogUhr.My.Settings.Reload()
            ProgrammStarten(Sub(Hauptfenster) Assert.Equal(Color.Teal.ToArgb, Uhr.PictureBox1.BackColor.ToArgb))
        End Sub)
    End Sub

    <Fact>
    Sub Hintergrundfarbe_abbrechen_schaltet_den_Farbwechsel_ein()
        ImEigenenThread(Sub()
            Grundeinstellungen()
            Dim Fenster = EinstellungenOeffnen()
            ' Nothing answers with Cancel; cancelling the background colour switches colour
            ' cycling on.
            FarbauswahlBeantworten(Nothing)
            Klicken(Fenster.CckBHintergrund)
            Assert.True(Fenster.CkBFarbverlauf.Checked)
            Assert.Equal("aktiviert", Fenster.CkBFarbverlauf.Text)
            Assert.True(Fenster.TmrHintergrund1.Enabled)
            Assert.False(Fenster.CckBHintergrund.Checked)
        End Sub)
    End Sub

    <Fact>
    Sub Zifferblattfarbe_wird_gespeichert_und_beim_naechsten_Tick_gezeichnet()
        ImEigenenThread(Sub()
            Grundeinstellungen()
            Dim Fenster = EinstellungenOeffnen()
            FarbauswahlBeantworten(Color.Orange)
            Klicken(Fenster.CckBZifferblatt)
            Assert.Equal(Color.Orange.ToArgb, AnalogUhr.My.Settings.FarbeZifferblatt)
            Assert.False(Fenster.CckBZifferblatt.Checked)
            ' The clock reads its colours only when it draws, so the new face colour appears only
            ' after a tick.
            Ticken(Uhr.Timer1)
            ' The middle row of pixels runs through the face, so the face colour must be among
            ' them.
            Assert.Contains(Color.Orange.ToArgb, FarbenDerMittelzeile(Uhr))
        End Sub)
    End Sub

    <Fact>
    Sub Randfarbe_wird_gespeichert_und_die_Uhr_laeuft_nach_OK_und_Abbrechen_weiter()
        ImEigenenThread(Sub()
            Grundeinstellungen()
            Dim Fenster = EinstellungenOeffnen()
            FarbauswahlBeantworten(Color.Maroon)
            Klicken(Fenster.CckBUhrrand)
            Assert.Equal(Color.Maroon.ToArgb, AnalogUhr.My.Settings.FarbeRand)
            Assert.True(Uhr.Timer1.Enabled)
            Ticken(Uhr.Timer1)
            Assert.Contains(Color.Maroon.ToArgb, FarbenDerMittelzeile(Uhr))

            ' A second pass answered with Cancel must keep the previous rim colour and leave the
            ' clock timer running.
            FarbauswahlBeantworten(Nothing)
            Klicken(Fenster.CckBUhrrand)
            Assert.Equal(Color.Maroon.ToArgb, AnalogUhr.My.Settings.FarbeRand)
            Assert.True(Uhr.Timer1.Enabled)
            Assert.False(Fenster.CckBUhrrand.Checked)
        End Sub)
    End Sub

    <Fact>
    Sub Farbwechsel_wird_ein_und_ausgeschaltet_und_beim_naechsten_Oeffnen_gezeigt()
        ImEigenenThread(Sub()
            Grundeinstellungen()
            Dim Fenster = EinstellungenOeffnen()
            Assert.Equal("deaktiviert", Fenster.CkBFarbverlauf.Text)
            Klicken(Fenster.CkBFarbverlauf)
            Assert.Equal("aktiviert", Fenster.CkBFarbverlauf.Text)
            Assert.True(Fenster.TmrHintergrund1.Enabled)
            Assert.False(Fenster.TmrHintergrund2.Enabled)
            Assert.True(AnalogUhr.My.Settings.Farbverlauf)

            ' Reopening shows whether the window reads the saved cycling state back into its check
            ' box and timers.
            Fenster.Close()
            Fenster = EinstellungenOeffnen()
            Assert.True(Fenster.CkBFarbverlauf.Checked)
            Assert.Equal("aktiviert", Fenster.CkBFarbverlauf.Text)
            Assert.True(Fenster.TmrHintergrund1.Enabled)
            Assert.False(Fenster.TmrHintergrund2.Enabled)
            Klicken(Fenster.CkBFarbverlauf)
            Assert.Equal("deaktiviert", Fenster.CkBFarbverlauf.Text)
            Assert.False(Fenster.TmrHintergrund1.Enabled Or Fenster.TmrHintergrund2.Enabled)
            ' Switching cycling off restores the stored background, which is Khaki from
            ' Grundeinstellungen.
            Assert.Equal(Color.Khaki.ToArgb, Uhr.PictureBox1.BackColor.ToArgb)
            Assert.False(AnalogUhr.My.Settings.Farbverlauf)

            Fenster.Close()
            Fenster = EinstellungenOeffnen()
            Assert.False(Fenster.CkBFarbverlauf.Checked)
            Assert.Equal("deaktiviert", Fenster.CkBFarbverlauf.Text)
        End Sub)
    End Sub

    <Fact>
    Sub Farbwechsel_senkt_Rot_alle_24_Schritte_und_springt_unter_null_auf_255()
        ImEigenenThread(Sub()
            Grundeinstellungen()
            Dim Fenster = EinstellungenOeffnen()
            Klicken(Fenster.CkBFarbverlauf)
            ' Der erste Durchlauf beginnt bei 0 und braucht 25 Schritte, jeder weitere 24.
            Ticken(Fenster.TmrHintergrund1, 24)
            ' After the 24 ticks here, red still shows its start value of 155, because the first
            ' drop needs one tick more.
            Assert.Equal(Color.FromArgb(155, 155, 55), Uhr.PictureBox1.BackColor)
            Ticken(Fenster.TmrHintergrund1)
            ' The 25th tick lowers red by 5, from 155 to 150.
            Assert.Equal(Color.FromArgb(150, 155, 55), Uhr.PictureBox1.BackColor)
            Ticken(Fenster.TmrHintergrund1, 24)
            Assert.Equal(Color.FromArgb(145, 155, 55), Uhr.PictureBox1.BackColor)
            ' 29 further drops of 5 take red from 145 down to 0.
            Ticken(Fenster.TmrHintergrund1, 24 * 29)
            Assert.Equal(Color.FromArgb(0, 155, 55), Uhr.PictureBox1.BackColor)
            Ticken(Fenster.TmrHintergrund1, 24)
            ' The next drop would take red below zero, so red jumps to 255 and green drops by 5,
            ' from 155 to 150.
            Assert.Equal(Color.FromArgb(255, 150, 55), Uhr.PictureBox1.BackColor)
        End Sub)
    End Sub

    <Fact>
    Sub Verstecktes_Label_schaltet_Zufallsfarben_ein_und_aus()
        ImEigenenThread(Sub()
            Grundeinstellungen()
            Dim Fenster = EinstellungenOeffnen()
            ' The hidden label toggles TmrHintergrund2, which sets random background colours.
            Klicken(Fenster.LabelFarbwechselHidden)
            Assert.True(Fenster.TmrHintergrund2.Enabled)
            Ticken(Fenster.TmrHintergrund2)
            Assert.NotEqual(Color.Khaki.ToArgb, Uhr.PictureBox1.BackColor.ToArgb)
            Klicken(Fenster.LabelFarbwechselHidden)
            Assert.False(Fenster.TmrHintergrund2.Enabled)

            ' Läuft der stetige Farbwechsel, hält der Klick ihn an und erzwingt die Zufallsfarben.
            Klicken(Fenster.CkBFarbverlauf)
            Klicken(Fenster.LabelFarbwechselHidden)
            ' The steady cycling timer is stopped, while the random one runs.
            Assert.False(Fenster.TmrHintergrund1.Enabled)
            Assert.True(Fenster.TmrHintergrund2.Enabled)
        End Sub)
    End Sub

    <Fact>
    Sub Autostart_wird_eingetragen_und_geloescht()
        ' The same Run key that Allgemein uses.
        Dim Schluessel = "Software\Microsoft\Windows\CurrentVersion\Run"
        ' Application.ProductName des Programms; im Testprozess nennt es die Testassembly.
        Dim Name = "AnalogUhr"
        ' Removes any leftover entry so that the check box starts unchecked.
        AnalogUhr.Autostart_löschen(Name, Application.ExecutablePath)
        Try
            ImEigenenThread(Sub()
                Grundeinstellungen()
                Dim Fenster = EinstellungenOeffnen()
                Assert.False(Fenster.ChbxAutostart.Checked)
                Klicken(Fenster.ChbxAutostart)
                ' Reads the registry directly, so the test checks the value actually stored and
                ' not Ist_Autostart_gesetzt.
                Using Run = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Schluessel)
                    Assert.Equal(Application.ExecutablePath, Run.GetValue(Name))
                End Using

                Fenster.Close()
                Fenster = EinstellungenOeffnen()
                ' On reopening, the window shows the registry state: checked, with the text
                ' "aktiviert".
                Assert.True(Fenster.ChbxAutostart.Checked)
                Assert.Equal("aktiviert", Fenster.ChbxAutostart.Text)
                Klicken(Fenster.ChbxAutostart)
                Using Run = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Schluessel)
                    Assert.Null(Run.GetValue(Name))
                End Using

                Fenster.Close()
                Fenster = EinstellungenOeffnen()
                Assert.Equal("deaktiviert", Fenster.ChbxAutostart.Text)
            End Sub)
        Finally
            ' Finally removes the entry even when an assertion fails, so no test entry stays in
            ' the user's Run key.
            AnalogUhr.Autostart_löschen(Name, Application.ExecutablePath)
        End Try
    End Sub

End Class
