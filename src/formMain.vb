''' <summary>
''' Provides a window where five score text boxes are edited, with keystrokes filtered and each edit
''' checked against an upper limit picked by OS_Ver. An out-of-range box is colored red, and btnSave
''' stays enabled only while no box is red. lblSystemScore shows the lowest of the five texts, or
''' "-.-" when any box is invalid. Loading and btnReload both call Start, saving calls Save_XML,
''' messages go to AddLog, and txtStatusBox is kept scrolled to its end.
''' </summary>
Public Class formMain

    Private Sub formMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Setting the text fires txtStatusBox_TextChanged, so the box scrolls before Start runs.
        txtStatusBox.Text = Me.Text & " geladen!"
        Start()
        ' The timer is switched on only after Start has returned, so its single tick comes after
        ' loading.
        Timer.Enabled = True


    End Sub

#Region "TextBox-Scroll"
    Private Sub txtStatusBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtStatusBox.TextChanged

        ' Moving the caret to the end and scrolling to it keeps the newest status line visible
        ' after every change.
        txtStatusBox.SelectionStart = txtStatusBox.Text.Length
        txtStatusBox.ScrollToCaret()

    End Sub
#End Region

#Region "Buttons"
    Private Sub btnReload_Click(sender As System.Object, e As System.EventArgs) Handles btnReload.Click

        AddLog("Werte werden neu eingelesen . . .")
        Start()

    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click

        Save_XML()

    End Sub

#Region "KeyPress"
    ''' <summary>
    ''' One handler serves all five score boxes. Delete, Back, digits and ChrW(127) pass through
    ''' unchanged, and a comma is turned into a period, so "7,5" is entered as "7.5".
    ''' </summary>
    Private Sub txtCpuScore_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCpuScore.KeyPress, txtMemoryScore.KeyPress, txtGraphicsScore.KeyPress, txtGamingScore.KeyPress, txtDiskScore.KeyPress

        Select Case e.KeyChar

            Case ChrW(Keys.Delete)
            Case ChrW(Keys.Back)
            Case "0"c To "9"c
            Case ChrW(127)
            Case ","c
                e.KeyChar = "."c
            Case Else

                AddLog("'" & e.KeyChar & "' ist nicht erlaubt. Nur Zahlen, Punkt, Komma, die Löschen-Taste und die ENTF-Taste!")
                ' Any other character is replaced by ChrW(0) instead of being inserted as typed.
                e.KeyChar = ChrW(0)

        End Select

    End Sub

#Region "TextChanged"
    ''' <summary>
    ''' The branch is picked by OS_Ver. If it matches none of the three cases, nothing is checked,
    ''' recolored or enabled.
    ''' </summary>
    Private Sub txtCpuScore_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCpuScore.TextChanged, txtMemoryScore.TextChanged, txtGraphicsScore.TextChanged, txtGamingScore.TextChanged, txtDiskScore.TextChanged

        Select Case OS_Ver

            Case "6.0" ' Windows Vista

                ' The lower bound compares the text with "1" as strings, so any text ordered
                ' before "1" counts as too low.
                If sender.Text < "1" Then

                    AddLog("Kein Wert darf unter 1.0 sein!")
                    btnSave.Enabled = False
                    lblSystemScore.Text = "-.-"
                    sender.BackColor = Color.Red

                ElseIf sender.Text > "5.9" Or Val(sender.Text) > 5.9 Then

                    AddLog("Kein Wert darf über 5.9 sein!")
                    btnSave.Enabled = False
                    lblSystemScore.Text = "-.-"
                    sender.BackColor = Color.Red

                Else

                    sender.BackColor = Color.FromKnownColor(KnownColor.Window)
                    ' Whether saving is allowed is recomputed across all five boxes, so fixing one
                    ' box re-enables saving only if no other box is still red.
                    btnSave.Enabled = Not Array.Exists({txtCpuScore, txtMemoryScore, txtGraphicsScore, txtGamingScore, txtDiskScore}, Function(box) box.BackColor = Color.Red)

                    Dim arr() As String = {txtCpuScore.Text, txtMemoryScore.Text, txtGraphicsScore.Text, txtGamingScore.Text, txtDiskScore.Text}
                    ' The texts are sorted as strings, so arr(0) is the lexically smallest. For
                    ' "5.9", "3.2", "4.1", "5.0" and "4.8" that is "3.2", which matches the
                    ' numeric minimum for values written as one digit, a point and one digit.
                    Array.Sort(arr)
                    lblSystemScore.Text = If(btnSave.Enabled, arr(0), "-.-")

                End If

            Case "6.1" ' Windows 7

                If sender.Text < "1" Then

                    AddLog("Kein Wert darf unter 1.0 sein!")
                    btnSave.Enabled = False
                    lblSystemScore.Text = "-.-"
                    sender.BackColor = Color.Red

                ElseIf sender.Text > "7.9" Or Val(sender.Text) > 7.9 Then

                    AddLog("Kein Wert darf über 7.9 sein!")
                    btnSave.Enabled = False
                    lblSystemScore.Text = "-.-"
                    sender.BackColor = Color.Red

                Else

                    sender.BackColor = Color.FromKnownColor(KnownColor.Window)
                    btnSave.Enabled = Not Array.Exists({txtCpuScore, txtMemoryScore, txtGraphicsScore, txtGamingScore, txtDiskScore}, Function(box) box.BackColor = Color.Red)

                    Dim arr() As String = {txtCpuScore.Text, txtMemoryScore.Text, txtGraphicsScore.Text, txtGamingScore.Text, txtDiskScore.Text}
                    Array.Sort(arr)
                    lblSystemScore.Text = If(btnSave.Enabled, arr(0), "-.-")

                End If

            ' Only the lower bound is enforced for "Future", so any value from 1 upward is
            ' accepted.
            Case "Future"

                If sender.Text < "1" Then

                    AddLog("Kein Wert darf unter 1.0 sein!")
                    btnSave.Enabled = False
                    lblSystemScore.Text = "-.-"
                    sender.BackColor = Color.Red

                Else

                    sender.BackColor = Color.FromKnownColor(KnownColor.Window)
                    btnSave.Enabled = Not Array.Exists({txtCpuScore, txtMemoryScore, txtGraphicsScore, txtGamingScore, txtDiskScore}, Function(box) box.BackColor = Color.Red)

                    Dim arr() As String = {txtCpuScore.Text, txtMemoryScore.Text, txtGraphicsScore.Text, txtGamingScore.Text, txtDiskScore.Text}
                    Array.Sort(arr)
                    lblSystemScore.Text = If(btnSave.Enabled, arr(0), "-.-")

                End If

        End Select

    End Sub
#End Region

#End Region

#Region "Abschluss-Buttons"
    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click

        End

    End Sub
#End Region

#End Region

#Region "LinkLabel / Info"
    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        Process.Start("http://www.programmseite.example/leistungsindexfaker/")

    End Sub

    Private Sub btnInfo_Click(sender As System.Object, e As System.EventArgs) Handles btnInfo.Click

        ' The dialog starts with the form's caption, followed by tab-aligned author and homepage
        ' lines.
        MessageBox.Show(Me.Text & vbCrLf & vbCrLf & "Programmierer:" & vbTab & "Max" & vbCrLf & "Homepage:" & vbTab & "http://www.autorenseite.example/", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
#End Region

#Region "Timer-Schleife"
    Private Sub Timer_Tick(sender As System.Object, e As System.EventArgs) Handles Timer.Tick

        txtStatusBox.SelectionStart = txtStatusBox.Text.Length
        txtStatusBox.ScrollToCaret()

        ' The timer turns itself off in its first tick, so this scroll runs only once.
        Timer.Enabled = False

    End Sub
#End Region


End Class
