Public Class UhrTests

    <Fact>
    Sub Start_zeigt_die_Uhr_in_den_gespeicherten_Farben()
        ImEigenenThread(Sub()
            Grundeinstellungen()
            ProgrammStarten(Sub(Hauptfenster)
                Dim Uhr = AnalogUhr.My.Forms.AnalogUhr
                Assert.Same(Uhr, Hauptfenster)
                Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) TypeOf f Is AnalogUhr.Sprachwahl)
                Assert.Equal(Color.Khaki.ToArgb, Uhr.PictureBox1.BackColor.ToArgb)
                Assert.True(Uhr.Timer1.Enabled)
                Assert.Equal(1000, Uhr.Timer1.Interval)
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

End Class
