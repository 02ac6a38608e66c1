Public Class AnalogUhr

    Private Sub AnalogUhr_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Beim ersten Start wird die Sprache gewählt, bevor die Uhr erscheint.
        If My.Settings.Sprachwahl = "" Then Sprachwahl.ShowDialog()
        ' Um das Zifferblatt herum zeigt PictureBox1 die gespeicherte Hintergrundfarbe.
        PictureBox1.BackColor = Color.FromArgb(My.Settings.FarbeHintergrund)
        UhrZeichnen()
    End Sub

    Private Sub AnalogUhr_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Das Wartefenster der Sprachwahl schließt, sobald die Uhr zu sehen ist.
        If Wartefenster.Visible Then Wartefenster.Close()
    End Sub

    Private Sub EinstellungenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinstellungenToolStripMenuItem.Click
        ' Nur ein Einstellungsfenster: ein offenes wird nach vorn geholt.
        If _Einstellungen Is Nothing Then _Einstellungen = New Einstellungen
        _Einstellungen.Show()
        _Einstellungen.BringToFront()
    End Sub

    Private Sub AusToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusToolStripMenuItem.Click
        ' Das Einstellungsfenster hat keine Schaltflächen zum Schließen; Einstellungen_FormClosing
        ' setzt _Einstellungen wieder auf Nothing.
        If _Einstellungen IsNot Nothing Then _Einstellungen.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        UhrZeichnen()
    End Sub

    ''' <summary>
    ''' Zeichnet die Uhr zur aktuellen Zeit in ein neues Bild für PictureBox1. Die Farben werden
    ''' bei jedem Zeichnen aus My.Settings gelesen, da Einstellungen sie nur speichert.
    ''' </summary>
    Private Sub UhrZeichnen()
        Dim Jetzt As DateTime = DateTime.Now
        Dim Bild As New Bitmap(Math.Max(PictureBox1.ClientSize.Width, 1), Math.Max(PictureBox1.ClientSize.Height, 1))
        Dim Radius As Single = Math.Max(Math.Min(Bild.Width, Bild.Height) / 2.0F - 10, 1)
        Using g As Graphics = Graphics.FromImage(Bild)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.TranslateTransform(Bild.Width / 2.0F, Bild.Height / 2.0F)
            Using Pinsel As New SolidBrush(Color.FromArgb(My.Settings.FarbeZifferblatt))
                g.FillEllipse(Pinsel, -Radius, -Radius, 2 * Radius, 2 * Radius)
            End Using
            Using Stift As New Pen(Color.FromArgb(My.Settings.FarbeRand), 6)
                g.DrawEllipse(Stift, -Radius, -Radius, 2 * Radius, 2 * Radius)
            End Using
            For Stunde As Integer = 0 To 11
                Strich(g, Color.Black, 3, Stunde * 30, 0.85 * Radius, 0.95 * Radius)
            Next
            Strich(g, Color.Black, 6, (Jetzt.Hour Mod 12 + Jetzt.Minute / 60) * 30, 0, 0.5 * Radius)
            Strich(g, Color.Black, 4, (Jetzt.Minute + Jetzt.Second / 60) * 6, 0, 0.75 * Radius)
            Strich(g, Color.Red, 2, Jetzt.Second * 6, 0, 0.8 * Radius)
        End Using
        Dim AltesBild As Image = PictureBox1.Image
        PictureBox1.Image = Bild
        If AltesBild IsNot Nothing Then AltesBild.Dispose()
    End Sub

    ''' <summary>
    ''' Zeichnet einen Strich vom Mittelpunkt aus in Richtung Winkel (Grad, 0 = 12 Uhr, im
    ''' Uhrzeigersinn) zwischen den Abständen Von und Bis.
    ''' </summary>
    Private Sub Strich(ByVal g As Graphics, ByVal Farbe As Color, ByVal Breite As Single, ByVal Winkel As Double, ByVal Von As Double, ByVal Bis As Double)
        Dim Bogen As Double = Winkel * Math.PI / 180
        Using Stift As New Pen(Farbe, Breite)
            Stift.StartCap = Drawing2D.LineCap.Round
            Stift.EndCap = Drawing2D.LineCap.Round
            g.DrawLine(Stift, CSng(Von * Math.Sin(Bogen)), CSng(-Von * Math.Cos(Bogen)), CSng(Bis * Math.Sin(Bogen)), CSng(-Bis * Math.Cos(Bogen)))
        End Using
    End Sub

End Class
