''' <summary>
''' Runs a search and replace dialog over the rich text box Rahmen.RTB, kept on top and centred over
''' Rahmen. B_Suchen steps from match to match through the shared Position field. First marks that a
''' new pass is starting, and gefunden marks that the highlighted match may be replaced, so
''' B_Ersetzen needs a successful search before it. SetFinds turns the option controls into the
''' RichTextBoxFinds flags that FindMyText passes to RichTextBox.Find. A match is shown white on
''' blue, and each search first paints the whole text back in the colours saved when the form
''' loaded. Messages go to the protocol through WriteProt, with a beep.
''' </summary>
Public Class SuchenErsetzen

    ''' <summary>
    ''' Option flags for RichTextBox.Find, rebuilt by SetFinds before each search or replace.
    ''' </summary>
    Dim MyFinds As RichTextBoxFinds
    Dim F_None, F_Reverse, F_Matchcase, F_WholeWord As RichTextBoxFinds
    ''' <summary>
    ''' Holds the start of the current match, or -1 after a Find that failed; B_Suchen and
    ''' B_AlleErsetzen set it back to 0 when a pass ends.
    ''' </summary>
    Dim Position As Integer ' Beginn Suchtext
    ''' <summary>
    ''' LängeS is measured again at each search or replace, LängeE only in Ersatztext_TextChanged.
    ''' </summary>
    Dim LängeS, LängeE As Integer ' Länge Suchtext, Ersatztext
    Dim FDcolor, BDcolor As Color ' Farbe Text
    Dim FHColor, BHColor As Color ' Farbe Hervorhebung
    Dim Vorwärts As Boolean = True ' Suchrichtung
    ''' <summary>
    ''' First stays True until a pass finds something and again after a pass ends; gefunden is True
    ''' only while the last search highlighted a match.
    ''' </summary>
    Dim First, gefunden As Boolean ' Anzeigen

    Private Sub Me_Load() Handles Me.Load
        ' Centres the dialog over Rahmen's client area; the Double products are rounded when
        ' stored in the Integer properties.
        Top = 0.5 * (Rahmen.ClientSize.Height - Height)
        Left = 0.5 * (Rahmen.ClientSize.Width - Width)
        TopMost = True
        First = True ' Die Suche hat noch nicht begonnen
        ' The first search starts at the beginning of the text, a backward one at its end.
        Position = 0 ' Anfangsposition des Textes
        ' Restart and replace stay off until the first search has run.
        B_NeuStarten.Enabled = False ' neu starten deaktivieren ..
        B_Ersetzen.Enabled = False ' .. und Suchen und Ersetzen
        FHColor = Color.White ' Farbe der Hervorhebung
        BHColor = Color.Blue
        With Rahmen.RTB ' Text wieder in Anfangsfarbe
            ' The colours of the selection at load time become the normal text colours that every
            ' later search restores to the whole text.
            FDcolor = .SelectionColor
            BDcolor = .SelectionBackColor
            .SelectionStart = 0
            .SelectionLength = 0
        End With
        SpracheAnpassen()
        gefunden = False
        exitOk = True
    End Sub

    Private Sub SpracheAnpassen()
        If deutsch Then
            Me.Text = "Suchen / Ersetzen"
            Label1.Text = "Suchtext"
            C_GroßKlein.Text = "Groß / Klein unterscheiden"
            C_GanzeWorte.Text = "Nur ganze Worte suchen"
            B_Tauschen.Text = "Suchen <=> Ersetzen"
            Label2.Text = "Ersatztext"
            B_Suchen.Text = "Suchen"
            B_NeuStarten.Text = "Neu starten"
            B_Ersetzen.Text = "Ersetzen"
            B_AlleErsetzen.Text = "Alle Ersetzen"
            B_Schließen.Text = "Schließen"
        Else
            Me.Text = "Search / Replace"
            Label1.Text = "Search text"
            C_GroßKlein.Text = "Distinguish upper and lower"
            C_GanzeWorte.Text = "Search only whole words"
            B_Tauschen.Text = "Search <=> Substitute"
            Label2.Text = "Replace by text"
            B_Suchen.Text = "Search"
            B_NeuStarten.Text = "Start new"
            B_Ersetzen.Text = "Substitute"
            B_AlleErsetzen.Text = "Substitute all"
            B_Schließen.Text = "Close"
        End If
    End Sub


    Private Sub B_NeuStarten_Click(sender As Object, e As EventArgs) Handles B_NeuStarten.Click
        With Rahmen.RTB
            .SelectionStart = 0
            ' Selects the whole text to paint it back in the saved normal colours, then collapses
            ' the selection to the start, which removes any highlight.
            .SelectionLength = Rahmen.RTB.Text.Length
            .SelectionColor = FDcolor
            .SelectionBackColor = BDcolor
            .SelectionLength = 0
            .SelectionStart = 0
            .ScrollToCaret()
        End With
        ' The next search then begins a new pass from the start, or from the end when searching
        ' backwards.
        Position = 0
        First = True
        gefunden = False
    End Sub


    Private Sub B_Suchen_Click(sender As Object, e As EventArgs) Handles B_Suchen.Click
        Dim posi As Integer
        Try
            gefunden = False ' Suchtext noch nicht gefunden
            LängeS = Suchtext.Text.Length ' Suchtext vorhanden ?
            ' An empty search text is reported and ends the handler before any colour or position
            ' changes.
            If LängeS = 0 Then
                If deutsch Then
                    Kom = "Es ist kein Suchtest angegeben!"
                Else
                    Kom = "There is no search text specified!"
                End If
                WriteProt(Kom, 0, "R")
                Protokoll.WindowState = FormWindowState.Normal
                Console.Beep(Rahmen.FRQ, Rahmen.DUR)
                Exit Sub
            End If
            SetFinds() ' Optionen festlegen
            With Rahmen.RTB ' Vorhandene Hervorhebung löschen
                ' The caret is kept in posi so clearing all highlights does not move it.
                posi = .SelectionStart
                .SelectionStart = 0
                .SelectionLength = Rahmen.RTB.Text.Length
                .SelectionColor = FDcolor
                .SelectionBackColor = BDcolor
                .SelectionStart = posi
                .SelectionLength = 0
            End With
            If First Then ' Der Suchprozess beginnt
                First = False ' ab jetzt nicht mehr der Fall
                B_NeuStarten.Enabled = True ' Neu starten und Ersetzen
                B_Ersetzen.Enabled = True ' sind jetzt aktiviert
                ' A backward pass starts at the end, so for a 120-character text FindMyText
                ' searches 0 to 120.
                If O_Rückwärts.Checked Then Position = Rahmen.RTB.TextLength
                FindMyText() ' Suchen nach dem ersten Vorkommen
                If Position >= 0 Then
                    Rahmen.RTB.SelectionStart = Position ' Gefundenen Text
                    Rahmen.RTB.SelectionLength = LängeS ' auswählen
                    ' SFColor and SBColor take the box's overall colours and are used to paint
                    ' this match back on the next step and on closing.
                    SFColor = Rahmen.RTB.ForeColor ' vordergrundfarbe merken
                    SBColor = Rahmen.RTB.BackColor ' hintergundfarbe merken
                    Rahmen.RTB.SelectionColor = FHColor ' gefundenen Text
                    Rahmen.RTB.SelectionBackColor = BHColor ' hervorheben
                    gefunden = True
                Else
                    If deutsch Then
                        Kom = "Die Zeichenkette wurde nicht gefunden!"
                    Else
                        Kom = "The string was not found!"
                    End If
                    WriteProt(Kom, 1, "R")
                    Protokoll.WindowState = FormWindowState.Normal
                    Console.Beep(Rahmen.FRQ, Rahmen.DUR)
                    Position = 0
                    First = True
                End If
            Else
                With Rahmen.RTB
                    ' SelectionColor only acts on the selection, so the previous match is selected
                    ' again at Position to paint it back.
                    .SelectionStart = Position ' Vorgefundenen Text
                    .SelectionLength = LängeS ' in Ausgangsfarbe
                    .SelectionColor = SFColor ' zurückfärben
                    .SelectionBackColor = SBColor
                    .Refresh()
                End With
                ' Stepping one character keeps Find from returning the same match again; a forward
                ' match at 10 makes the next search begin at 11, and a backward one makes it end
                ' at 9.
                If O_Rückwärts.Checked Then
                    Position -= 1
                Else
                    Position += 1
                End If
                FindMyText()
                ' Find gives -1 when nothing is found, which fails this range check and ends the
                ' pass.
                If Position >= 0 And Position < Rahmen.RTB.TextLength Then
                    gefunden = True
                    With Rahmen.RTB ' Gefundenen Text
                        .SelectionStart = Position ' hervorheben
                        .SelectionLength = LängeS
                        .SelectionColor = FHColor
                        .SelectionBackColor = BHColor
                        .ScrollToCaret()
                    End With
                Else
                    If deutsch Then
                        Kom = "Beim Suchen wurde Anfang oder Ende des Texts erreicht"
                    Else
                        Kom = "Searching reached the beginning or end of the text"
                    End If
                    WriteProt(Kom, 1, "R")
                    Protokoll.WindowState = FormWindowState.Normal
                    Console.Beep(Rahmen.FRQ, Rahmen.DUR)
                    ' The next search starts anew, at the beginning of the text.
                    Position = 0
                    First = True
                End If
            End If
        Catch ex As Exception
            ' Any exception from Find or the selection calls is reported here rather than raised.
            If deutsch Then
                Kom = "Fehler beim Suchen" & ex.Message
            Else
                Kom = "Error by serching" & ex.Message
            End If
            WriteProt(Kom, 1, "R")
            Protokoll.WindowState = FormWindowState.Normal
            Console.Beep(Rahmen.FRQ, Rahmen.DUR)
        End Try
    End Sub

    Private Sub FindMyText()
        If Not O_Rückwärts.Checked Then
            ' Forward searches from Position to the end of the text. Backward searches from 0 to
            ' Position, and the Reverse flag makes Find return the last match in that range. In
            ' both cases the start of the match, or -1, is stored back in Position.
            Position = Rahmen.RTB.Find(Suchtext.Text, Position, Rahmen.RTB.Text.Length, MyFinds)
        Else
            Position = Rahmen.RTB.Find(Suchtext.Text, 0, Position, MyFinds)
        End If
    End Sub

    Private Sub B_Ersetzen_Click(sender As Object, e As EventArgs) Handles B_Ersetzen.Click
        LängeS = Suchtext.Text.Length
        If LängeS = 0 Then
            If deutsch Then
                Kom = "Es ist kein Suchtext angegeben!"
            Else
                Kom = "There is no search text specified!"
            End If
            WriteProt(Kom, 0, "R")
            Protokoll.WindowState = FormWindowState.Normal
            Console.Beep(Rahmen.FRQ, Rahmen.DUR)
            Exit Sub
        End If
        SetFinds() ' Optionen festlegen
        Try
            ' SelectedText replaces the selection that B_Suchen set on the match. gefunden is
            ' cleared so a second press without a new search does not replace again. The next
            ' forward search moves one on from Position itself, so it starts after the inserted text.
            If gefunden Then
                Rahmen.RTB.SelectedText = Ersatztext.Text
                ' With a match at 10 and a 3-character replacement, Position becomes 12, and the
                ' next forward search adds 1 and begins at 13.
                If Not O_Rückwärts.Checked Then Position += Math.Max(LängeE - 1, 0)
                gefunden = False
            Else
                If deutsch Then
                    Kom = "Bitte Suchen Sie vor dem Ersetzen nach dem Suchschlüssel"
                Else
                    Kom = "Please search for the search key before replacing"
                End If
                WriteProt(Kom, 1, "R")
                Protokoll.WindowState = FormWindowState.Normal
                Console.Beep(Rahmen.FRQ, Rahmen.DUR)
            End If
            geändert = True
        Catch ex As Exception
            If deutsch Then
                Kom = "Fehler beim Ersetzen" & ex.Message
            Else
                Kom = "Error by replacing" & ex.Message
            End If
            WriteProt(Kom, 1, "R")
            Protokoll.WindowState = FormWindowState.Normal
            Console.Beep(Rahmen.FRQ, Rahmen.DUR)
        End Try
    End Sub

    Private Sub B_AlleErsetzen_Click(sender As Object, e As EventArgs) Handles B_AlleErsetzen.Click
        With Rahmen.RTB
            ' The LängeE characters from Position are painted in the saved colours only when the
            ' caret stands LängeE characters after Position.
            If .SelectionStart = Position + LängeE Then ' Text färben, Wenn ..
                .SelectionStart = Position ' .. die aktuelle Fundststelle 
                .SelectionLength = LängeE ' nicht hervorgehoben wurde
                .SelectionColor = SFColor
                .SelectionBackColor = SBColor
                .Refresh()
            End If
        End With
        LängeS = Suchtext.Text.Length
        SetFinds() ' Optionen festlegen
        ' Each pass searches from Position, replaces the match and moves Position past the
        ' inserted text so that text is not searched again. Replacing aa by b in aaaax finds 0
        ' (text baax, Position 1), then 1 (text bbx, Position 2), then -1, which ends the loop.
        Position = 0
        Do
            FindMyText()
            If Position >= 0 Then
                With Rahmen.RTB
                    .SelectionStart = Position
                    .SelectionLength = LängeS
                    .SelectedText = Ersatztext.Text
                    .Refresh()
                    Position += LängeE
                End With
            Else
                Position = 0
                Exit Do
            End If
        Loop
    End Sub

    Private Sub Ersatztext_TextChanged(sender As Object, e As EventArgs) Handles Ersatztext.TextChanged
        ' B_Ersetzen and B_AlleErsetzen read LängeE instead of measuring the field themselves.
        LängeE = Ersatztext.Text.Length
    End Sub

    Private Sub B_Tauschen_Click(sender As Object, e As EventArgs) Handles B_Tauschen.Click
        ' Merker holds the old search text so the two fields can swap contents.
        Dim Merker As String = Suchtext.Text
        Suchtext.Text = Ersatztext.Text
        Ersatztext.Text = Merker
    End Sub

    Private Sub Einstellungen()
        Dim Wert As Integer
        Dim Name As String
        ' Writes every RichTextBoxFinds name to the protocol, then every value, one entry each.
        Dim names As String() = [Enum].GetNames(GetType(System.Windows.Forms.RichTextBoxFinds))
        For Each Name In names ' Liste der Konstanten
            WriteProt(Name, 0, "")
        Next
        For Each Wert In [Enum].GetValues(GetType(System.Windows.Forms.RichTextBoxFinds))
            WriteProt(Wert, 0, "")
        Next Wert
    End Sub

    Private Sub Finds_CheckedChanged(sender As Object, e As EventArgs) Handles O_Rückwärts.CheckedChanged
        ' Only the direction option is hooked here; SetFinds reads the case and whole-word boxes
        ' again at each search or replace.
        SetFinds()
    End Sub

    Private Sub SetFinds()
        ' Starts from None and ORs in one flag per ticked option; backward plus case gives Reverse
        ' Or MatchCase.
        MyFinds = RichTextBoxFinds.None ' nach unten suchen
        If O_Rückwärts.Checked Then MyFinds = MyFinds Or RichTextBoxFinds.Reverse
        If C_GroßKlein.Checked Then MyFinds = MyFinds Or RichTextBoxFinds.MatchCase
        If C_GanzeWorte.Checked Then MyFinds = MyFinds Or RichTextBoxFinds.WholeWord
    End Sub

    Private Sub Schließen_Click(sender As Object, e As EventArgs) Handles B_Schließen.Click
        With Rahmen.RTB
            ' Paints the current selection in the colours saved at the first match before closing,
            ' so a highlighted match does not stay white on blue.
            .SelectionColor = SFColor
            .SelectionBackColor = SBColor
        End With
        Close()
    End Sub
End Class
