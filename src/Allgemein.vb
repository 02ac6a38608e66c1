''' <summary>
''' Holds what several forms share and manages the current user's autostart entry under the registry
''' Run key. _Einstellungen lets the clock's menu reuse one settings window. The three autostart
''' routines check, write and delete a value whose name is given by the caller and whose data is the
''' program path.
''' </summary>
Module Allgemein

    ''' <summary>
    ''' Das offene Einstellungsfenster; Nothing, solange keines offen ist.
    ''' </summary>
    Public _Einstellungen As Einstellungen

    ' Text des Wartefensters nach der Sprachwahl.
    Public Const WartetextDeutsch As String = "Die Uhr wird gestartet, bitte warten ..."
    Public Const WartetextEnglisch As String = "The clock is starting, please wait ..."

    ' Autostart-Einträge des Benutzers: Wert Name = Pfad unter HKEY_CURRENT_USER.
    Private Const RunSchluessel As String = "Software\Microsoft\Windows\CurrentVersion\Run"

    ''' <summary>
    ''' The entry counts as set only when the stored text equals Pfad exactly; a missing Run key
    ''' gives False.
    ''' </summary>
    Public Function Ist_Autostart_gesetzt(ByVal Name As String, ByVal Pfad As String) As Boolean
        Using Schluessel As RegistryKey = Registry.CurrentUser.OpenSubKey(RunSchluessel)
            If Schluessel Is Nothing Then Return False
            Return CStr(Schluessel.GetValue(Name, "")) = Pfad
        End Using
    End Function

    Public Sub Autostart_setzen(ByVal Name As String, ByVal Pfad As String)
        ' CreateSubKey creates the Run key if it is absent and opens it for writing.
        Using Schluessel As RegistryKey = Registry.CurrentUser.CreateSubKey(RunSchluessel)
            Schluessel.SetValue(Name, Pfad)
        End Using
    End Sub

    Public Sub Autostart_löschen(ByVal Name As String, ByVal Pfad As String)
        Using Schluessel As RegistryKey = Registry.CurrentUser.OpenSubKey(RunSchluessel, True)
            ' Passing False makes deleting an absent value do nothing, so callers may delete
            ' before anything was set.
            If Schluessel IsNot Nothing Then Schluessel.DeleteValue(Name, False)
        End Using
    End Sub

End Module
