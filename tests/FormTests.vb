<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's window as it joins itself: the default instance of formMain, shown on a
''' WinSAT data store of its own in a temporary folder that WINDIR points at.
''' </summary>
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh random folder per test-class instance, and xUnit builds one instance per test, so
    ''' every test gets its own WINDIR tree.
    ''' </summary>
    Private ReadOnly Windir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly WinSatFile As String
    Private ReadOnly Form As formMain

    Public Sub New()
        ' German culture uses a comma as decimal separator, so the point-formatted scores in the
        ' file are read under a culture that does not use a point; the culture is set before the
        ' form is shown.
        Globalization.CultureInfo.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Dim folder As String = Path.Combine(Windir, "Performance", "WinSAT", "DataStore")
        Directory.CreateDirectory(folder)
        ' The start test asserts these file values in the boxes, so the form reads the file it
        ' finds in this DataStore folder.
        WinSatFile = Path.Combine(folder, "2026-12-01 10.15.32.123 Formal.Assessment (Recent).WinSAT.xml")
        File.WriteAllText(WinSatFile, "<WinSAT><Extra>bleibt</Extra><WinSPR><SystemScore>3.4</SystemScore>" &
            "<CpuScore>5.1</CpuScore><MemoryScore>5.5</MemoryScore><GraphicsScore>3.4</GraphicsScore>" &
            "<GamingScore>3.9</GamingScore><DiskScore>5.9</DiskScore></WinSPR></WinSAT>")
        ' WINDIR must point at the temporary tree before the form is first touched, because
        ' showing it already loads the scores.
        Environment.SetEnvironmentVariable("WINDIR", Windir)
        ' The default instance is disposed after each test, so the next access through My.Forms
        ' creates a new form that loads again.
        Form = Leistungsindex_Manipulator.My.MyProject.Forms.formMain
        Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        ' Deletes the whole temporary tree recursively, including any file a save wrote.
        Directory.Delete(Windir, True)
    End Sub

    Private Function Score(ByVal name As String) As String
        Dim doc As New XmlDocument()
        doc.Load(WinSatFile)
        ' The descendant axis finds an element anywhere under WinSAT, both the scores inside
        ' WinSPR and Extra directly below the root.
        Return doc.SelectSingleNode("//WinSAT//" & name).InnerText
    End Function

    <Fact>
    Public Sub Start_FillsTheScoresFromTheFileAndEnablesSaving()
        Assert.Equal({"5.1", "5.5", "3.4", "3.9", "5.9"}, {Form.txtCpuScore.Text, Form.txtMemoryScore.Text, Form.txtGraphicsScore.Text, Form.txtGamingScore.Text, Form.txtDiskScore.Text})
        Assert.Equal("3.4", Form.lblSystemScore.Text)
        Assert.True(Form.btnSave.Enabled)
        Assert.Matches("\[[0-9:]+\] Auslesen der Daten erfolgreich!$", Form.txtStatusBox.Text)
    End Sub

    <Fact>
    Public Sub SaveWritesTheValuesAndReloadReadsThemBack()
        Form.txtDiskScore.Text = "2.5"
        Form.btnSave.PerformClick()
        ' The stored system score follows the lowest of the five: 5.1, 5.5, 3.4, 3.9 and 2.5 give
        ' 2.5. The unrelated Extra element survives the save.
        Assert.Equal({"2.5", "2.5", "5.1", "bleibt"}, {Score("DiskScore"), Score("SystemScore"), Score("CpuScore"), Score("Extra")})

        ' The file is changed behind the form's back, so the reload must reread it; the disk value
        ' 2.5 shows the earlier save persisted.
        Dim doc As New XmlDocument()
        doc.Load(WinSatFile)
        doc.SelectSingleNode("//WinSAT//GamingScore").InnerText = "4.4"
        doc.Save(WinSatFile)
        Form.btnReload.PerformClick()
        Assert.Equal({"4.4", "2.5"}, {Form.txtGamingScore.Text, Form.txtDiskScore.Text})
    End Sub

    <Fact>
    Public Sub FailedSave_IsLoggedAndTheProgramGoesOn()
        ' Without the file the save must fail; the last assertion checks that the failed save did
        ' not create it anew.
        File.Delete(WinSatFile)
        Form.btnSave.PerformClick()
        Assert.EndsWith("Speichern der Änderungen fehlgeschlagen!", Form.txtStatusBox.Text)
        Assert.False(Form.IsDisposed)
        Assert.False(File.Exists(WinSatFile))
    End Sub

    <Theory>
    <InlineData("6.0", "5.9", "6.0")>
    <InlineData("6.1", "7.9", "8.0")>
    <InlineData("Future", "9.9", Nothing)>
    Public Sub RangeRules_RejectBadValuesAndShowTheLowestScore(ByVal osVer As String, ByVal highestGood As String, ByVal lowestBad As String)
        ' The range rules depend on OS_Ver. With 6.0 the highest valid value is 5.9, with 6.1 it
        ' is 7.9, and with "Future" even 9.9 passes and no upper value is tested.
        OS_Ver = osVer
        Dim box As TextBox = Form.txtGamingScore
        ' After each bad value, 1.0 is entered to show the box, the save button and the label
        ' recover.
        For Each bad As String In If(lowestBad Is Nothing, {"", "0.9"}, {"", "0.9", lowestBad})
            box.Text = bad
            Assert.Equal(Color.Red, box.BackColor)
            Assert.False(Form.btnSave.Enabled)
            Assert.Equal("-.-", Form.lblSystemScore.Text)

            box.Text = "1.0"
            Assert.Equal(Color.FromKnownColor(KnownColor.Window), box.BackColor)
            Assert.True(Form.btnSave.Enabled)
            Assert.Equal("1.0", Form.lblSystemScore.Text)
        Next
        box.Text = "5.."
        Assert.Equal(Color.FromKnownColor(KnownColor.Window), box.BackColor)

        ' With one box empty, a valid disk value alone does not enable saving. Once gaming holds
        ' its highest valid value, the label shows the lowest score: 2.0.
        box.Text = ""
        Form.txtDiskScore.Text = "2.0"
        Assert.False(Form.btnSave.Enabled)
        Assert.Equal("-.-", Form.lblSystemScore.Text)
        box.Text = highestGood
        Assert.Equal("2.0", Form.lblSystemScore.Text)
        Assert.True(Form.btnSave.Enabled)
    End Sub

    <Theory>
    <InlineData("6.0")>
    <InlineData("6.1")>
    Public Sub UpperBound_ReadsThePointInACultureWithAPoint(ByVal osVer As String)
        ' A culture with a point as separator must read 5.5 as within range too.
        Globalization.CultureInfo.CurrentCulture = New Globalization.CultureInfo("en-US")
        OS_Ver = osVer
        Form.txtGamingScore.Text = "5.5"
        Assert.Equal(Color.FromKnownColor(KnownColor.Window), Form.txtGamingScore.BackColor)
        Assert.True(Form.btnSave.Enabled)
    End Sub

    <Fact>
    Public Sub KeyFilter_PassesDigitsAndPointMakesCommaAPointAndRefusesLetters()
        Assert.Equal({"7"c, "."c, "."c, ChrW(0)}, {Press("7"c), Press("."c), Press(","c), Press("a"c)})
        Assert.EndsWith("'a' ist nicht erlaubt. Nur Zahlen, Punkt, Komma, die Löschen-Taste und die ENTF-Taste!", Form.txtStatusBox.Text)
    End Sub

    ' Raises the box's KeyPress event, as a typed key does, and returns the key that it lets through.
    Private Function Press(ByVal key As Char) As Char
        Dim e As New KeyPressEventArgs(key)
        ' OnKeyPress is protected, so reflection invokes it. Virtual dispatch reaches the box's
        ' override, and the box's KeyPress handlers run and may rewrite KeyChar: a refused key
        ' comes back as ChrW(0).
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Form.txtMemoryScore, {e})
        Return e.KeyChar
    End Function
End Class
