' Reads the six Windows Experience Index scores from a WinSAT XML file into formMain's controls
' and later writes the edited values back into that file. Control runs as one chain: Start calls
' Detect_OS, which on a usable version calls Get_XML_Folder, then XML_List, then Load_XML. Only a
' complete load enables the save button. The module fields carry the folder, the chosen file name
' and the full path between these steps, and Save_XML depends on the path that XML_List set. Most
' failures log a message and end the process through ExitApp, while Save_XML only logs.
Imports System.IO
Imports System.Xml

Module mdlFunktionen
    ''' <summary>
    ''' Path of the WinSAT data folder, ending in a backslash, set by Get_XML_Folder.
    ''' </summary>
    Public XML_Folder As String
    Public XML_File As String
    ''' <summary>
    ''' Full path built by XML_List; both Load_XML and Save_XML open this same file.
    ''' </summary>
    Public XML_Direct As String
    ''' <summary>
    ''' Set by Detect_OS to "6.0", "6.1" or "Future".
    ''' </summary>
    Public OS_Ver As String

    Sub Start()
        ' Saving stays off until Load_XML has filled every field, so Save_XML cannot run before a
        ' file has been chosen and read.
        formMain.btnSave.Enabled = False
        'Start , Beginn der Funktionen.
        Detect_OS()
    End Sub

    Sub Get_XML_Folder()
        'Hier wird versucht, den Datenordner zu lokalisieren.
        AddLog("Datenordner wird gesucht . . .")
        Try
            XML_Folder = System.Environment.GetEnvironmentVariable("WINDIR") + "\Performance\WinSAT\DataStore\"
            If My.Computer.FileSystem.DirectoryExists(XML_Folder) = True Then
                'Ordner gefunden.
                AddLog("Datenordner gefunden!")
                XML_List()
            Else
                'Ordner nicht gefunden.
                AddLog("Datenordner nicht gefunden!")
                'App Beenden
                AddLog("Leistungsindex-Manipulator wird beendet!")
                ExitApp("Der Dateiordner wurde nicht gefunden, weshalb der Leistungsindex-Manipulator jetzt beendet wird.")
                Exit Sub
            End If
        Catch
            AddLog("Datenordner nicht gefunden!")
            'App Beenden
            AddLog("Leistungsindex-Manipulator wird beendet!")
            ExitApp("Der Dateiordner wurde nicht gefunden, weshalb der Leistungsindex-Manipulator jetzt beendet wird.")
            Exit Sub
        End Try
    End Sub

    Sub XML_List()
        'Hier wird versucht, die Datei für den Leistungswertindex zu lokalisieren.
        AddLog("Dateien werden gesucht . . .")
        Dim MyDir As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        Try
            MyDir = My.Computer.FileSystem.GetFiles(XML_Folder, FileIO.SearchOption.SearchTopLevelOnly, "*.xml")
            ' The last entry of the returned list is the file used. With no XML files, Count - 1
            ' is -1, Item throws, and the Catch ends the app.
            XML_File = My.Computer.FileSystem.GetFileInfo(MyDir.Item(MyDir.Count - 1)).Name
            XML_Direct = XML_Folder & "\" & XML_File
            AddLog(MyDir.Count & " Dateien gefunden")
            AddLog("Verwendete Datei: " & XML_File)
            Load_XML()
        Catch
            AddLog("Fehler beim Suchen der Dateien!")
            'App Beenden
            AddLog("Leistungsindex-Manipulator wird beendet!")
            ExitApp("Es wurden keine gefunden, weshalb der Leistungsindex-Manipulator jetzt beendet wird." & vbNewLine & "Möglicherweiße wurde der Windows-Leistungsindex noch nicht erstellt.")
        End Try
        MyDir = Nothing
    End Sub

    Sub Load_XML()
        'Hier wird versucht, die XML Datei auszulesen.
        AddLog("Daten werden ausgelesen . . .")
        Try
            Dim MyDoc As XmlDocument = New XmlDocument()
            MyDoc.Load(XML_Direct)
            ' SelectSingleNode returns Nothing for a missing node, and reading InnerText then
            ' throws. Any missing score therefore jumps to the Catch and ends the app, even if
            ' earlier fields were already filled.
            formMain.lblSystemScore.Text = MyDoc.SelectSingleNode("//WinSAT//WinSPR/SystemScore").InnerText
            formMain.txtCpuScore.Text = MyDoc.SelectSingleNode("//WinSAT//WinSPR/CpuScore").InnerText
            formMain.txtMemoryScore.Text = MyDoc.SelectSingleNode("//WinSAT//WinSPR/MemoryScore").InnerText
            formMain.txtGraphicsScore.Text = MyDoc.SelectSingleNode("//WinSAT//WinSPR/GraphicsScore").InnerText
            formMain.txtGamingScore.Text = MyDoc.SelectSingleNode("//WinSAT//WinSPR/GamingScore").InnerText
            formMain.txtDiskScore.Text = MyDoc.SelectSingleNode("//WinSAT//WinSPR/DiskScore").InnerText
            AddLog("Auslesen der Daten erfolgreich!")
            formMain.btnSave.Enabled = True
        Catch
            AddLog("Auslesen der Daten fehlgeschlagen!")
            'App Beenden
            AddLog("Leistungsindex-Manipulator wird beendet!")
            ExitApp("Fehler beim Auslesen der Werte. Leistungsindex-Manipulator wird beendet!")
            Exit Sub
        End Try
    End Sub

    Sub Save_XML()
        'Hier wird versucht, die XML Datei zu ändern.
        AddLog("Änderungen werden gespeichert . . .")
        Try
            Dim MyDoc As XmlDocument = New XmlDocument()
            ' The file is reloaded from disk instead of reusing the loaded document, so only these
            ' six nodes change and the rest of the file is kept as it reads at save time.
            MyDoc.Load(XML_Direct)

            ' The system score comes from the label, not from a text box, so whatever the label
            ' currently shows is written.
            MyDoc.SelectSingleNode("//WinSAT//WinSPR/SystemScore").InnerText = formMain.lblSystemScore.Text
            MyDoc.SelectSingleNode("//WinSAT//WinSPR/CpuScore").InnerText = formMain.txtCpuScore.Text
            MyDoc.SelectSingleNode("//WinSAT//WinSPR/MemoryScore").InnerText = formMain.txtMemoryScore.Text
            MyDoc.SelectSingleNode("//WinSAT//WinSPR/GraphicsScore").InnerText = formMain.txtGraphicsScore.Text
            MyDoc.SelectSingleNode("//WinSAT//WinSPR/GamingScore").InnerText = formMain.txtGamingScore.Text
            MyDoc.SelectSingleNode("//WinSAT//WinSPR/DiskScore").InnerText = formMain.txtDiskScore.Text
            MyDoc.Save(XML_Direct)
            AddLog("Speichern der Änderungen erfolgreich!")
        Catch
            ' Unlike the loading steps, a failed save only logs and keeps the app open, so the
            ' user can try again.
            AddLog("Speichern der Änderungen fehlgeschlagen!")
            Exit Sub
        End Try
    End Sub


    Sub AddLog(ByVal Add As String)
        ' Each entry adds a line break and then the time in the system's long time format, so the
        ' box text begins with an empty line.
        formMain.txtStatusBox.Text = formMain.txtStatusBox.Text & vbNewLine & "[" & FormatDateTime(Date.Now, DateFormat.LongTime) & "] " & Add
    End Sub

    Sub Detect_OS()
        'Hier wird die Windows Version festgestellt und der Pfad bestimmt, indem die XML gespeichert wurde.
        AddLog("Windows Version wird ausgelesen . . .")
        Try
            ' The integer Major and Minor parts become strings and are joined, for example 6 and 1
            ' into "6.1". This lets the value be compared both as text and as a parsed Version.
            Dim OS_Major As String = System.Environment.OSVersion.Version.Major
            Dim OS_Minor As String = System.Environment.OSVersion.Version.Minor
            Dim OS_Final As String = OS_Major & "." & OS_Minor

            ' Windows XP reports 5.1, which is below 6.0, so it stops here.
            If New Version(OS_Final) < New Version(6, 0) Then
                'App Beenden
                AddLog("Ein zu altes Windows wurde erkannt!")
                AddLog("Leistungsindex-Manipulator wird beendet!")
                ExitApp("Ihre Windows-Version wird nicht unterstützt, weshalb der Leistungsindex-Manipulator jetzt beendet wird.")
                Exit Sub
            ElseIf OS_Final = "6.0" Then
                OS_Ver = "6.0"
                AddLog("Windows Vista wurde erkannt! (Werteraum: 1.0 bis 5.9)")
                Get_XML_Folder()
            ElseIf OS_Final = "6.1" Then
                OS_Ver = "6.1"
                AddLog("Windows 7 wurde erkannt! (Werteraum: 1.0 bis 7.9)")
                Get_XML_Folder()
            ElseIf New Version(OS_Final) > New Version(6, 1) Then
                OS_Ver = "Future"
                AddLog("Ein zu neues unbekanntes Windows wurde erkannt! (Werteraum: unbekannt)")
                AddLog("Testweise wird versucht die Werte zu lesen!")
                Get_XML_Folder()
            Else
                AddLog("Die Windows Version wurde nicht erkannt!")
                'App Beenden
                AddLog("Leistungsindex-Manipulator wird beendet!")
                ExitApp("Ihre Windows-Version wurde nicht erkannt, weshalb der Leistungsindex-Manipulator jetzt beendet wird.")
                Exit Sub
            End If
        Catch
            ' This Catch does not call ExitApp. The app stays open with saving disabled.
            AddLog("Die Windows Version wurde nicht erkannt!")
            'App Beenden
            AddLog("Leistungsindex-Manipulator wird beendet!")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Shows the text as an error box titled with the form's caption. End then stops the whole
    ''' process at once, so nothing after a call to ExitApp runs.
    ''' </summary>
    Private Sub ExitApp(ByVal TextX As String)
        MessageBox.Show(TextX, formMain.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End
    End Sub
    
End Module
