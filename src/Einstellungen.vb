Option Explicit On

Public Class Einstellungen

    ''' <summary>
    ''' True from the first Shown event on; still False while Load runs.
    ''' </summary>
    Dim _frmGeladen As Boolean = False

    Public ReadOnly Property frmGeladen() As Boolean
        Get
            frmGeladen = _frmGeladen
        End Get
    End Property
    

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Verlaufsschritt counts ticks for TmrHintergrund1; Zufallsschritt, ZufallRot, ZufallGruen
    ''' and ZufallBlau hold the values drawn by TmrHintergrund2.
    ''' </summary>
    Dim Zufallsschritt, ZufallRot, Verlaufsschritt, ZufallGruen, ZufallBlau As Integer

   ''' <summary>
   ''' Steps the background through colours. Verlaufsschritt climbs by 10 per tick, so red drops by
   ''' 5 every 24 or 25 ticks: the first pass from 0 passes 240 on tick 25, later passes from 1 on
   ''' tick 24.
   ''' </summary>
   Private Sub TmrHintergrund1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TmrHintergrund1.Tick
        ' Static values survive between ticks and across stop and start, so the cycle resumes
        ' where it paused.
        Static rotWert As Integer = 155
        Static gruenWert As Integer = 155
        Static blauWert As Integer = 55
        Verlaufsschritt += 10
        If Verlaufsschritt > 240 Then
            Verlaufsschritt = 1
            rotWert = rotWert - 5
            ' Each channel wraps to 255 below zero, so every value stays in 0..255 for FromArgb.
            If rotWert < 0 Then
                rotWert = 255
                gruenWert = gruenWert - 5
                If gruenWert < 0 Then
                    gruenWert = 255
                    blauWert = blauWert - 5
                    If blauWert < 0 Then
                        ' When blue runs out, the cycle restarts from 255, 0, 255, not from the
                        ' starting 155, 155, 55.
                        rotWert = 255
                        gruenWert = 0
                        blauWert = 255
                    End If
                End If
            End If
        End If
        My.Forms.AnalogUhr.PictureBox1.BackColor = Color.FromArgb(255, rotWert, gruenWert, blauWert)
    End Sub

    Private Sub Einstellungen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        _Einstellungen = Nothing
    End Sub

    Private Sub Einstellungen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Einstellungen (Vers. " & My.Settings.Version & ")"
        If My.Settings.Farbverlauf = False Then
            CkBFarbverlauf.Checked = False
            CkBFarbverlauf.Text = "deaktiviert"
        End If
        ' Setting Checked here runs CkBFarbverlauf_CheckedChanged before the timer line below.
        If My.Settings.Farbverlauf = True Then
            CkBFarbverlauf.Checked = True
            CkBFarbverlauf.Text = "aktiviert"
            TmrHintergrund1.Enabled = True
        End If

        ' autostart
        If Ist_Autostart_gesetzt(Application.ProductName, Application.ExecutablePath) = False Then
            ' Setting Checked to True raises CheckedChanged, which calls Autostart_setzen for an
            ' entry already present; False matches the default and raises nothing.
            ChbxAutostart.Checked = False : ChbxAutostart.Text = "deaktiviert"
        Else
            ChbxAutostart.Checked = True : ChbxAutostart.Text = "aktiviert"
        End If
    End Sub

    Private Sub FarbwahlHintergrund()
        Dim MyColorDialog As New ColorDialog
        ' Einstellen der Optionen
        TmrHintergrund1.Stop()
        MyColorDialog.AllowFullOpen = True                       ' Dialogfeld ermöglicht auch die Definition von Farbe
        MyColorDialog.AnyColor = True                              ' Dialogfeld stellt alle verfügbaren Grundfarben
        MyColorDialog.SolidColorOnly = False                   ' Dialogfeld begrenzt die Auswahl nicht auf reine Farben
        MyColorDialog.ShowHelp = False                            ' Dialogfeld zeigt nicht die Hilfe-Schaltfläche an
        ' Anzeige des Dialogfelds
        ' Farben ändern, wenn der Benutzer auf die Schaltfläche "OK" klickt
        If (MyColorDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            My.Forms.AnalogUhr.PictureBox1.BackColor = MyColorDialog.Color
            ' The check boxes act as buttons: they are cleared after use so the next click checks
            ' them and opens the dialog again.
            CckBHintergrund.Checked = False
            ' Stored with ToArgb so Color.FromArgb(...) restores it, alpha included.
            My.Settings.FarbeHintergrund = MyColorDialog.Color.ToArgb  ' Color Variable speichern
            My.Settings.Save()                               ' Save All Settings
        Else
            ' Cancelling falls back to the automatic colour change instead of leaving a fixed
            ' background.
            CkBFarbverlauf.Checked = True : CkBFarbverlauf.Text = "aktiviert"
            CckBHintergrund.Checked = False
            TmrHintergrund1.Enabled = True
            My.Settings.Farbverlauf = True
            My.Settings.Save()
        End If
    End Sub

    Private Sub FarbwahlUhrrand()
        Dim MyColorDialog As New ColorDialog
        ' The clock timer stays off while the dialog is open and runs again once it closes, with
        ' OK or Cancel.
        My.Forms.AnalogUhr.Timer1.Enabled = False
        ' Einstellen der Optionen
        MyColorDialog.AllowFullOpen = True                       ' Dialogfeld ermöglicht auch die Definition von Farbe
        MyColorDialog.AnyColor = True                              ' Dialogfeld stellt alle verfügbaren Grundfarben
        MyColorDialog.SolidColorOnly = False                   ' Dialogfeld begrenzt die Auswahl nicht auf reine Farben
        MyColorDialog.ShowHelp = False                            ' Dialogfeld zeigt nicht die Hilfe-Schaltfläche an

        ' Anzeige des Dialogfelds
        ' Farben ändern, wenn der Benutzer auf die Schaltfläche "OK" klickt
        If (MyColorDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            My.Settings.FarbeRand = MyColorDialog.Color.ToArgb         ' Color Variable speichern
            My.Settings.Save()          ' Save All Settings
        End If
        My.Forms.AnalogUhr.Timer1.Enabled = True
        CckBUhrrand.Checked = False
    End Sub

    Private Sub FarbwahlZifferblatt()
        Dim MyColorDialog As New ColorDialog
        ' Einstellen der Optionen
        MyColorDialog.AllowFullOpen = True                      ' Dialogfeld ermöglicht auch die Definition von Farbe
        MyColorDialog.AnyColor = True                              ' Dialogfeld stellt alle verfügbaren Grundfarben
        MyColorDialog.SolidColorOnly = False                   ' Dialogfeld begrenzt die Auswahl nicht auf reine Farben
        MyColorDialog.ShowHelp = False                            ' Dialogfeld zeigt nicht die Hilfe-Schaltfläche an

        ' Anzeige des Dialogfelds
        ' Farben ändern, wenn der Benutzer auf die Schaltfläche "OK" klickt
        If (MyColorDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            My.Settings.FarbeZifferblatt = MyColorDialog.Color.ToArgb   ' Color Variable speichern
            My.Settings.Save()              ' Save All Settings
            My.Forms.AnalogUhr.Timer1.Enabled = True
        End If
        CckBZifferblatt.Checked = False
    End Sub

    Private Sub CckBHintergrund_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CckBHintergrund.Click

        If CckBHintergrund.Checked = True Then
            ' Shows the saved colour before the dialog opens, so the background no longer follows
            ' the colour cycle.
            My.Forms.AnalogUhr.PictureBox1.BackColor = Color.FromArgb(My.Settings.FarbeHintergrund)
            CkBFarbverlauf.Text = "deaktiviert"
            ' Raises CheckedChanged, which turns off both background timers.
            CkBFarbverlauf.Checked = False
            My.Settings.Farbverlauf = False
            My.Settings.Save()              ' Save All Settings
            FarbwahlHintergrund()
        Else
            TmrHintergrund1.Enabled = True
        End If
    End Sub

    Private Sub CckBZifferblatt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CckBZifferblatt.Click
        If CckBZifferblatt.Checked = True Then FarbwahlZifferblatt()
    End Sub

    Private Sub CckBUhrrand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CckBUhrrand.Click
        If CckBUhrrand.Checked = True Then FarbwahlUhrrand()
    End Sub

    ''' <summary>
    ''' CheckedChanged has already run when Click arrives, so Checked here is the new state and the
    ''' timers have already been switched there.
    ''' </summary>
    Private Sub CkBFarbverlauf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CkBFarbverlauf.Click
        If CkBFarbverlauf.Checked = False Then
            TmrHintergrund1.Stop()
            My.Forms.AnalogUhr.PictureBox1.BackColor = Color.FromArgb(My.Settings.FarbeHintergrund)
            CkBFarbverlauf.Text = "deaktiviert"
            My.Settings.Farbverlauf = False
            My.Settings.Save()
        Else
            TmrHintergrund1.Enabled = True
            CkBFarbverlauf.Text = "aktiviert"
            CckBHintergrund.Checked = False
            My.Settings.Farbverlauf = True
            My.Settings.Save()
        End If

    End Sub

    Private Sub TmrHintergrund2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrHintergrund2.Tick
        Dim Obergrenze, Untergrenze As Integer
        Obergrenze = 255
        Untergrenze = 0
        Randomize()
        ' Rnd is in [0,1), so 256 * Rnd truncated gives 0..255.
        Zufallsschritt = CInt(Int((Obergrenze - Untergrenze + 1) * Rnd() + Untergrenze))
        Randomize()
        ZufallRot = CInt(Int((Obergrenze - Untergrenze + 1) * Rnd() + Untergrenze))
        Randomize()
        ZufallGruen = CInt(Int((Obergrenze - Untergrenze + 1) * Rnd() + Untergrenze))
        Randomize()
        ZufallBlau = CInt(Int((Obergrenze - Untergrenze + 1) * Rnd() + Untergrenze))

        ' Zufallsschritt is 0..255, so this step only fires for draws of 231 or more; ZufallRot
        ' drops at most to -5, which wraps to 255.
        Zufallsschritt = Zufallsschritt + 10
        If Zufallsschritt > 240 Then
            Zufallsschritt = 1
            ZufallRot = ZufallRot - 5
            If ZufallRot < 0 Then
                ZufallRot = 255
                ZufallGruen = ZufallGruen - 5
                If ZufallGruen < 0 Then
                    ZufallGruen = 255
                    ZufallBlau = ZufallBlau - 5
                    If ZufallBlau < 0 Then
                        ZufallRot = 255
                        ZufallGruen = 0
                        ZufallBlau = 255
                    End If
                End If
            End If
        End If

        My.Forms.AnalogUhr.PictureBox1.BackColor = Color.FromArgb(255, ZufallRot, ZufallGruen, ZufallBlau)
    End Sub

    Private Sub LabelFarbwechselHidden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelFarbwechselHidden.Click
        ' The hidden label flips the random colour timer; if the steady cycle is running, it is
        ' stopped and the random timer forced on.
        TmrHintergrund2.Enabled = Not TmrHintergrund2.Enabled
        If TmrHintergrund1.Enabled Then
            TmrHintergrund1.Enabled = False
            TmrHintergrund2.Enabled = True
        End If
    End Sub

    ' Autostart setzen
    Private Sub ChbxAutostart_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChbxAutostart.CheckedChanged
        ' sender is Object, so Checked is looked up at run time.
        If sender.checked = True Then
            Autostart_setzen(Application.ProductName, Application.ExecutablePath)
        Else
            Autostart_löschen(Application.ProductName, Application.ExecutablePath)
        End If
    End Sub

    ''' <summary>
    ''' Setting Checked from code also raises this handler, so Load and the background handlers
    ''' switch the timers through here, not only user clicks.
    ''' </summary>
    Private Sub CkBFarbverlauf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CkBFarbverlauf.CheckedChanged
        If sender.checked = True Then
            TmrHintergrund2.Enabled = False
            If TmrHintergrund1.Enabled Then
                TmrHintergrund1.Enabled = False
                TmrHintergrund2.Enabled = True
            End If
        Else
            TmrHintergrund1.Enabled = False
            TmrHintergrund2.Enabled = False
        End If
    End Sub

    Private Sub Einstellungen_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        _frmGeladen = True
    End Sub


End Class
