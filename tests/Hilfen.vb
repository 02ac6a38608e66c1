Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lässt die Tests wie einen Benutzer klicken und die Farbauswahl beantworten. Jeder Test läuft
''' in einem eigenen STA-Thread und bekommt so eigene Standardinstanzen aus My.Forms.
''' </summary>
Module Hilfen

    Sub ImEigenenThread(ByVal Ablauf As Action)
        Dim Fehler As Exception = Nothing
        Dim Faden As New Threading.Thread(Sub()
            Try
                Ablauf()
            Catch ex As Exception
                Fehler = ex
            Finally
                For Each Fenster As Form In Application.OpenForms.Cast(Of Form).ToList()
                    Fenster.Close()
                Next
            End Try
        End Sub)
        Faden.SetApartmentState(Threading.ApartmentState.STA)
        Faden.Start()
        Faden.Join()
        If Fehler IsNot Nothing Then Throw New Exception(Fehler.Message, Fehler)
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

    ''' <summary>Startet das Programm über My.Application und ruft Pruefen, sobald sein Hauptfenster zu sehen ist.</summary>
    Sub ProgrammStarten(ByVal Pruefen As Action(Of Form))
        Dim Fehler As Exception = Nothing
        Dim Wecker As New Timer With {.Interval = 50}
        AddHandler Wecker.Tick, Sub()
            Dim Hauptfenster = AnalogUhr.My.Application.ApplicationContext.MainForm
            If Hauptfenster Is Nothing OrElse Not Hauptfenster.Visible Then Return
            Wecker.Stop()
            Try
                Pruefen(Hauptfenster)
            Catch ex As Exception
                Fehler = ex
            End Try
            Hauptfenster.Close()
        End Sub
        Wecker.Start()
        AnalogUhr.My.Application.Run(New String() {})
        If Fehler IsNot Nothing Then Throw New Exception(Fehler.Message, Fehler)
    End Sub

    ''' <summary>Zeigt die Uhr und öffnet darüber das Einstellungsfenster.</summary>
    Function EinstellungenOeffnen() As AnalogUhr.Einstellungen
        AnalogUhr.My.Forms.AnalogUhr.Show()
        AnalogUhr._Einstellungen = New AnalogUhr.Einstellungen
        AnalogUhr._Einstellungen.Show()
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
        Dim Wecker As New Timer With {.Interval = 50}
        AddHandler Wecker.Tick, Sub()
            Dim Dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Controls.OfType(Of Button).Any(Function(k) k.Text = "OK"))
            If Dialog Is Nothing Then Return
            Wecker.Stop()
            If Farbe.HasValue Then Dialog.Controls.OfType(Of Panel).Last().BackColor = Farbe.Value
            Dialog.Controls.OfType(Of Button).First(Function(k) k.Text = If(Farbe.HasValue, "OK", "Cancel")).PerformClick()
        End Sub
        Wecker.Start()
    End Sub

    ''' <summary>Die Farben der mittleren Bildzeile der Uhr, von links nach rechts.</summary>
    Function FarbenDerMittelzeile(ByVal Uhr As AnalogUhr.AnalogUhr) As List(Of Integer)
        Dim Bild = CType(Uhr.PictureBox1.Image, Bitmap)
        Return Enumerable.Range(0, Bild.Width).Select(Function(x) Bild.GetPixel(x, Bild.Height \ 2).ToArgb).ToList()
    End Function

End Module
