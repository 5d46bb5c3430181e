''' <summary>
''' Holds the program's user-interface strings as numbered slots in an English table and a German
''' table, and copies one of them into the shared Lang array that the rest of the program reads.
''' MyTranslation fills both tables and then chooses a language from svGLObUILanguage, so it must
''' run before any Lang entry is read; until then every entry is Nothing. Text is looked up by fixed
''' index, so a given index must mean the same text in both tables.
''' </summary>
Module Translation

    ''' <summary>
    ''' Active strings read by callers. The upper bound is 200, so indices 0 to 200 exist, but only
    ''' 1 to 200 are ever filled from the tables.
    ''' </summary>
    Public Lang(200) As String
    ''' <summary>
    ''' Source tables. Slots that are never assigned below (0, 40 to 100 and 103 to 200) stay
    ''' Nothing and are copied into Lang as Nothing.
    ''' </summary>
    Public LangEN(200) As String
    Public LangDE(200) As String


    ''' <summary>
    ''' Can be called again: each run reassigns both tables and recopies slots 1 to 200, so a change
    ''' to svGLObUILanguage takes effect only after another call.
    ''' </summary>
    Public Sub MyTranslation()

        ' Slots 101 and 102 hold the title text and are identical in both languages.
        LangEN(101) = "Hyperlink List Generator V1.1"
        LangDE(101) = "Hyperlink List Generator V1.1"
        LangEN(102) = "  (Test Version)"
        LangDE(102) = "  (Test Version)"

        LangEN(1) = "C 2015, GalneDor Corp."
        LangDE(1) = "C 2015, GalneDor Corp."

        LangEN(2) = "Exit"
        LangDE(2) = "Beenden"

        LangEN(3) = "&Stop"
        LangDE(3) = "&Abbrechen"

        LangEN(4) = "Start"
        LangDE(4) = "Start"

        LangEN(5) = "&Help"
        LangDE(5) = "&Hilfe"

        LangEN(6) = "Process"
        LangDE(6) = "Verlauf"

        LangEN(7) = "Status"
        LangDE(7) = "Status"

        LangEN(8) = "Microsoft &Excel"
        LangDE(8) = "Microsoft &Excel"

        LangEN(9) = "Microsoft &Word"
        LangDE(9) = "Microsoft &Word"

        LangEN(10) = "Output"
        LangDE(10) = "Ausgabe"

        LangEN(11) = "Filter"
        LangDE(11) = "Filter"

        LangEN(12) = "Del"
        LangDE(12) = "Entf"

        LangEN(13) = "Paths"
        LangDE(13) = "Pfade"

        LangEN(14) = "Please select a directory to be listed."
        LangDE(14) = "Bitte aufzulistendes Verzeichnis wählen."

        LangEN(15) = "Please select a directory NOT to be listed."
        LangDE(15) = "Bitte NICHT aufzulistendes Verzeichnis wählen."

        LangEN(16) = "Ins"
        LangDE(16) = "Einf"

        ' Slot 17 ends with a quote mark and slot 18 begins with one, so a path can be joined
        ' between them, as in Lang(17) + path + Lang(18). Slots 25 and 26 follow the same pattern.
        LangEN(17) = "The path: '"
        LangDE(17) = "Der Pfad: '"

        LangEN(18) = "' is not existing. Please use a correct path."
        LangDE(18) = "' existiert nicht. Bitte korrekten Pfad verwenden."

        LangEN(19) = "The Help document (or the program 'Write') cannot be found."
        LangDE(19) = "Das Hilfe-Dokument (oder das Programm 'Write') wird nicht gefunden."

        LangEN(20) = "'Hyperlink List Generator' is starting.."
        LangDE(20) = "'Hyperlink List Generator' startet.."

        LangEN(21) = "Please define paths which shall be scanned, first."
        LangDE(21) = "Bitte erst die Pfade definieren, welche bearbeitet werden sollen."

        LangEN(22) = "No path to scan found."
        LangDE(22) = "Keinen Pfad gefunden."

        LangEN(23) = "Sorting found Files.."
        LangDE(23) = "Gefundene Dateien werden sortiert..."

        LangEN(24) = "Out of Memory error. You need to choose a directory with less files, or a computer with more RAM."
        LangDE(24) = "Zu-wenig-Speicher Fehler. Bitte ein Verzeichnis mit weniger Dateien wählen (oder einen PC mit mehr RAM)."

        LangEN(25) = "The path: '"
        LangDE(25) = "Der Pfad: '"

        LangEN(26) = "' is invalid. Please use a correct path."
        LangDE(26) = "' ist ungültig. Bitte korrekten Pfad verwenden."

        LangEN(27) = "Search was cancelled."
        LangDE(27) = "Suche wurde abgebrochen."

        LangEN(28) = "Finished"
        LangDE(28) = "Beendet"

        LangEN(29) = "Directory scanning running.."
        LangDE(29) = "Verzeichnis durchsuchen läuft.."

        LangEN(30) = "Creating Hyperlinks.."
        LangDE(30) = "Erstellen der Hyperlinks.."

        LangEN(31) = "&Path parts separated"
        LangDE(31) = "&Pfad Teile separiert"

        ' Slots 32 and 33 are the two halves of one message with a day count placed between them.
        ' The German sentence is split at a different point, so the number must sit exactly
        ' between the two slots for both languages to read correctly.
        LangEN(32) = "Important:" + vbCrLf + "The test period soon expires. You should buy a licensed 'Hyperlink List Generator'" + vbCrLf + "version within "
        LangDE(32) = "Wichtig:" + vbCrLf + "Die Test-Periode endet bald. Eine lizenzierte 'Hyperlink List Generator' Version sollte innert "

        LangEN(33) = " days." + vbCrLf + "A licensed version can be obtained at: " + vbCrLf + "http://www.galnedor.com/tools/" + vbCrLf + vbCrLf + "Hint: The above text is also copied to the Clipboard."
        LangDE(33) = " Tagen erworben werden. " + vbCrLf + "Die Bestellung kann über folgende Internet Adresse erfolgen: " + vbCrLf + "http://www.galnedor.com/tools-de/" + vbCrLf + vbCrLf + "Hinweis: Dieser Text wurde auch in die Zwischenablage kopiert."

        LangEN(34) = "The Test-License for 'Hyperlink List Generator' has expired." + vbCrLf + "A licensed version can be obtained at: " + vbCrLf + "http://www.galnedor.com/tools/" + vbCrLf + vbCrLf + "Hint: The above text is also copied to the clipboard."
        LangDE(34) = "Die Test-Lizenz für 'Hyperlink List Generator' ist abgelaufen." + vbCrLf + "Eine lizenzierte Version erhält man bei folgender Internet Adresse: " + vbCrLf + "http://www.galnedor.com/tools-de/" + vbCrLf + vbCrLf + "Hinweis: Dieser Text wurde auch in die Zwischenablage kopiert."

        LangEN(35) = "Please stop list process first.."
        LangDE(35) = "Bitte List-Prozess erst stoppen.."

        LangEN(36) = "Microsoft Excel or Word is missing. Excel or Word is needed for the 'Hyperlink List Generator' program !"
        LangDE(36) = "Microsoft Excel oder Word fehlt. Excel oder Word ist nötig für das 'Hyperlink List Generator' Programm !"

        LangEN(37) = "Only file name as h&yperlink"
        LangDE(37) = "Nur Dateiname als H&yperlink"

        ' Slots 38 and 39 likewise surround a line count.
        LangEN(38) = "The hyperlink list is too large for your Excel. The list contains more than "
        LangDE(38) = "Die Hyperlink Liste ist zu gross für Excel. Die Liste enthält mehr als "
        LangEN(39) = " Lines. The 'Hyperlink List Generator' will be closed."
        LangDE(39) = " Linien. Das 'Hyperlink List Generator' Program wird geschlossen."

        '-------------- language setting -------------------

        Dim mp As Short
        Dim LangUse As String

        ' An empty setting falls back to English.
        If svGLObUILanguage = "" Then
            LangUse = "en"
        Else
            LangUse = svGLObUILanguage
        End If

        For mp = 1 To 200
            ' Only the exact value "en" selects English. Any other value, such as "de" or "fr",
            ' copies the German table.
            If LangUse = "en" Then
                Lang(mp) = LangEN(mp)
            Else
                Lang(mp) = LangDE(mp)
            End If
        Next

    End Sub
End Module
