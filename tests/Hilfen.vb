Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lässt die Tests wie einen Benutzer klicken und die Farbauswahl beantworten. Jeder Test läuft
''' in einem eigenen STA-Thread und bekommt so eigene Standardinstanzen aus My.Forms.
''' </summary>
Module Hilfen

    ' Der erste Fehler des laufenden Tests, auch aus einem Zeitgeber.
    Private Fehler As Exception

    Sub ImEigenenThread(ByVal Ablauf As Action)
        Fehler = Nothing
        Dim Faden As New Threading.Thread(Sub()
            Try
                Ablauf()
            Catch ex As Exception
                If Fehler Is Nothing Then Fehler = ex
            Finally
                AlleFensterSchliessen()
            End Try
        End Sub)
        Faden.SetApartmentState(Threading.ApartmentState.STA)
        Faden.IsBackground = True
        Faden.Start()
        If Not Faden.Join(TimeSpan.FromMinutes(1)) Then Throw New TimeoutException("Der Test hängt in einem offenen Fenster.")
        If Fehler IsNot Nothing Then Throw New Exception(Fehler.Message, Fehler)
    End Sub

    Private Sub AlleFensterSchliessen()
        For Each Fenster As Form In Application.OpenForms.Cast(Of Form).ToList()
            Fenster.Close()
        Next
    End Sub

    ''' <summary>
    ''' Ruft Handeln aus einem Zeitgeber, sobald Bedingung gilt, auch während ein modales Fenster
    ''' offen ist. Schlägt Handeln fehl, schließen alle Fenster, damit der Test endet.
    ''' </summary>
    Sub Sobald(ByVal Bedingung As Func(Of Boolean), ByVal Handeln As Action)
        Dim Wecker As New Timer With {.Interval = 50}
        AddHandler Wecker.Tick, Sub()
            If Not Bedingung() Then Return
            Wecker.Stop()
            Try
                Handeln()
            Catch ex As Exception
                If Fehler Is Nothing Then Fehler = ex
                AlleFensterSchliessen()
            End Try
        End Sub
        Wecker.Start()
    End Sub

    ''' <summary>Setzt bekannte Einstellungen, wie nach einer ersten Wahl der Sprache.</summary>
    Sub Grundeinstellungen()
        With AnalogUhr.My.Settings
            .Sprachwahl = "D"
            .Farbverlauf = False
            .FarbeHintergrund = Color.Khaki.ToArgb
            .FarbeZifferblatt = Color.White.ToArgb
            .FarbeRand = Color.Navy.ToArgb
        End With
    End Sub

    ''' <summary>
    ''' Startet das Programm über My.Application und ruft Pruefen mit seinem Hauptfenster, sobald
    ''' die Uhr gezeigt ist (nach ihrem eigenen Shown).
    ''' </summary>
    Sub ProgrammStarten(ByVal Pruefen As Action(Of Form))
        Dim Uhr = AnalogUhr.My.Forms.AnalogUhr
        AddHandler Uhr.Shown, Sub() Sobald(Function() True, Sub()
            Pruefen(AnalogUhr.My.Application.ApplicationContext.MainForm)
            Uhr.Close()
        End Sub)
        AnalogUhr.My.Application.Run(New String() {})
    End Sub

    ''' <summary>Wählt einen Punkt aus dem Kontextmenü der Uhr, wie mit der rechten Maustaste.</summary>
    Sub Menuepunkt(ByVal Text As String)
        AnalogUhr.My.Forms.AnalogUhr.PictureBox1.ContextMenuStrip.Items.Cast(Of ToolStripItem).First(Function(p) p.Text = Text).PerformClick()
    End Sub

    ''' <summary>Zeigt die Uhr und öffnet über ihr Menü das Einstellungsfenster.</summary>
    Function EinstellungenOeffnen() As AnalogUhr.Einstellungen
        AnalogUhr.My.Forms.AnalogUhr.Show()
        Menuepunkt("Einstellungen")
        Return AnalogUhr._Einstellungen
    End Function

    ''' <summary>Klickt ein Steuerelement; ein Kontrollkästchen wechselt dabei wie beim Benutzer.</summary>
    Sub Klicken(ByVal Element As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Element, New Object() {EventArgs.Empty})
    End Sub

    Sub Ticken(ByVal Wecker As Timer, Optional ByVal Anzahl As Integer = 1)
        Dim OnTick = GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance)
        For i As Integer = 1 To Anzahl
            OnTick.Invoke(Wecker, New Object() {EventArgs.Empty})
        Next
    End Sub

    ''' <summary>
    ''' Beantwortet die nächste Farbauswahl (Monos Dialogfenster): mit OK und der Farbe, oder mit
    ''' Abbrechen, wenn Farbe Nothing ist.
    ''' </summary>
    Sub FarbauswahlBeantworten(ByVal Farbe As Color?)
        Dim Dialog As Func(Of Form) = Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Controls.OfType(Of Button).Any(Function(k) k.Text = "OK"))
        Sobald(Function() Dialog() IsNot Nothing, Sub()
            If Farbe.HasValue Then Dialog().Controls.OfType(Of Panel).Last().BackColor = Farbe.Value
            Dialog().Controls.OfType(Of Button).First(Function(k) k.Text = If(Farbe.HasValue, "OK", "Cancel")).PerformClick()
        End Sub)
    End Sub

    ''' <summary>Die Farben der mittleren Bildzeile der Uhr, von links nach rechts.</summary>
    Function FarbenDerMittelzeile(ByVal Uhr As AnalogUhr.AnalogUhr) As List(Of Integer)
        Dim Bild = CType(Uhr.PictureBox1.Image, Bitmap)
        Return Enumerable.Range(0, Bild.Width).Select(Function(x) Bild.GetPixel(x, Bild.Height \ 2).ToArgb).ToList()
    End Function

End Module
