''' <summary>
''' Checks the clock at start-up: the stored colours, the one-second timer, the language dialog with
''' its waiting window on first start, and the single settings window opened and closed through the
''' context menu. Start-up tests use ProgrammStarten, which runs My.Application and hands the main
''' form to the check once the clock is shown.
''' </summary>
Public Class UhrTests

    <Fact>
    Sub Start_zeigt_die_Uhr_in_den_gespeicherten_Farben()
        ImEigenenThread(Sub()
            Grundeinstellungen()
            ProgrammStarten(Sub(Hauptfenster)
                Dim Uhr = AnalogUhr.My.Forms.AnalogUhr
                ' The application's main form is the default instance from My.Forms.
                Assert.Same(Uhr, Hauptfenster)
                ' Sprachwahl is preset by Grundeinstellungen, so no language dialog may open.
                Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) TypeOf f Is AnalogUhr.Sprachwahl)
                Assert.Equal(Color.Khaki.ToArgb, Uhr.PictureBox1.BackColor.ToArgb)
                Assert.True(Uhr.Timer1.Enabled)
                ' The second hand moves 6 degrees per whole second, so a tick every 1000 ms keeps
                ' it in step.
                Assert.Equal(1000, Uhr.Timer1.Interval)
                ' The middle row of pixels crosses the face and the rim, so both colours must
                ' appear in it.
                Assert.Contains(Color.White.ToArgb, FarbenDerMittelzeile(Uhr))
                Assert.Contains(Color.Navy.ToArgb, FarbenDerMittelzeile(Uhr))
                ' Die Farben werden bei jedem Tick neu gelesen.
                AnalogUhr.My.Settings.FarbeZifferblatt = Color.Yellow.ToArgb
                AnalogUhr.My.Settings.FarbeRand = Color.Green.ToArgb
                Ticken(Uhr.Timer1)
                Assert.Contains(Color.Yellow.ToArgb, FarbenDerMittelzeile(Uhr))
                Assert.Contains(Color.Green.ToArgb, FarbenDerMittelzeile(Uhr))
            End Sub)
        End Sub)
    End Sub

    <Fact>
    Sub Erster_Start_fragt_die_Sprache_vor_der_Uhr_und_zeigt_das_Wartefenster()
        ImEigenenThread(Sub()
            Grundeinstellungen()
            AnalogUhr.My.Settings.Sprachwahl = ""
            Dim Warten As AnalogUhr.Wartefenster = Nothing
            ' Registered before the start, because the language dialog opens modally inside Load
            ' and blocks until it is answered.
            Sobald(Function() Application.OpenForms.OfType(Of AnalogUhr.Sprachwahl).Any(), Sub()
                Dim Dialog = AnalogUhr.My.Forms.Sprachwahl
                ' The Forward button stays disabled until a language is picked.
                Assert.False(Dialog.BtnForward.Enabled)
                Klicken(Dialog.RbtnEnglish)
                Assert.Equal("E", AnalogUhr.My.Settings.Sprachwahl)
                Assert.True(Dialog.BtnForward.Enabled)
                Assert.Equal("Next >", Dialog.BtnForward.Text)
                Dialog.BtnForward.PerformClick()
                Warten = AnalogUhr.My.Forms.Wartefenster
                Assert.True(Warten.Visible)
                Assert.Equal(AnalogUhr.WartetextEnglisch, Warten.Label1.Text)
                ' The window is 40 pixels wider than its label.
                Assert.Equal(Warten.Label1.Width + 40, Warten.Width)
            End Sub)
            ProgrammStarten(Sub(Hauptfenster)
                ' Die Sprache wurde gewählt, bevor die Uhr erschien; danach ist das Wartefenster zu.
                Assert.NotNull(Warten)
                ' AnalogUhr_Shown has closed the waiting window by the time the clock is shown.
                Assert.False(Warten.Visible)
            End Sub)
        End Sub)
    End Sub

    <Fact>
    Sub Menue_oeffnet_ein_einziges_Einstellungsfenster_und_Aus_schliesst_es()
        ImEigenenThread(Sub()
            Grundeinstellungen()
            Dim Fenster = EinstellungenOeffnen()
            Menuepunkt("Einstellungen")
            ' A second menu click returns the same window instead of creating a new one.
            Assert.Same(Fenster, AnalogUhr._Einstellungen)
            Assert.Single(Application.OpenForms.OfType(Of AnalogUhr.Einstellungen))
            Assert.True(Fenster.Visible)
            Assert.Equal("Einstellungen (Vers. 1.0)", Fenster.Text)
            Assert.Contains("gewidmet", Fenster.ToolTip1.GetToolTip(Fenster.GroupBoxWidmung))
            Menuepunkt("Aus")
            ' Closing through "Aus" clears the shared field, so the next menu click creates a new
            ' window.
            Assert.Null(AnalogUhr._Einstellungen)
            Assert.False(Fenster.Visible)
        End Sub)
    End Sub

End Class
