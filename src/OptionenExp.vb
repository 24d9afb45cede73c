''' <summary>
''' Options dialog for the explorer window. On load it places itself next to ImportBildExp,
''' localizes its texts, fills the thumbnail size list and copies the shared settings SubNodeSize,
''' ThumbSize, Zeilensprung, SpeedVar, ExpAlle and NoCDRom into its controls. On closing it writes
''' the control values back to those settings, then closes and reopens ImportBildExp and calls
''' Rahmen.Startansicht. Flags are one-letter strings: "S"/"L" for icon speed, "J"/"N" for the two
''' yes/no choices.
''' </summary>
Public Class OptionenExp
    ''' <summary>
    ''' Help topic key. It is copied into hilfecode on load so the help window opened from HS1 can
    ''' use it.
    ''' </summary>
    Private Const curhelp As String = "4."

    Private Sub Optionen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Left = ImportBildExp.Left + RANDABSTAND
        Top = ImportBildExp.Top + RANDABSTAND
        SpracheAnpassen()
        ' This must run before ThumbSize indexes into Items, because ComboFüllen clears and
        ' refills the list.
        ComboFüllen()
        SubNodeSize_UD.Value = CDec(SubNodeSize)
        ' ThumbSize is 1-based. For example, "2" selects Items(1), which is "2 Medium" in English.
        ' With only three items, a value outside 1 to 3 raises an index error.
        ThumbSize_CB.Text = CType(ThumbSize_CB.Items(CInt(ThumbSize) - 1), String)
        Zeilensprung_UD.Value = CDec(Zeilensprung)

        ' Only the exact values "S" and "L" check a button. Any other value leaves the designer's
        ' default selection, and the same holds for the J/N pairs below.
        If SpeedVar = "S" Then OptionSchnell.Checked = True
        If SpeedVar = "L" Then OptionLangsam.Checked = True

        If ExpAlle = "J" Then OptionAlle.Checked = True
        If ExpAlle = "N" Then OptionBearbeitbar.Checked = True

        If NoCDRom = "J" Then OptionNoCDRom.Checked = True
        If NoCDRom = "N" Then OptionWithCDRom.Checked = True

        hilfecode = curhelp
    End Sub

    Private Sub SpracheAnpassen()
        ' When deutsch is set, the German texts are used. Otherwise the English texts are used.
        If deutsch Then
            Me.Text = "Optionen Explorer"
            Hinweis.Text = "Um die Bildauswahl im Explorer effektiver zu gestalten, können bei umfangreichen Dateien und Verzeichnissen im Baum des Explorers virtuelle Unterverzeichnisse eingefügt werden. "
            Label1.Text = "Anzahl Fotos für virtuelle Unterverzeichnisse"
            Label2.Text = "Größe der Mini-Bilder"
            Label3.Text = "Einfacher Zeilensprung beim Positionieren"
            OptionSchnell.Text = "Icon-Qualität niedrig (schnell)"
            OptionLangsam.Text = "Icon-Qualität hoch (langsam)"
            OptionBearbeitbar.Text = "Bearbeitbare Typen anzeigen"
            OptionAlle.Text = "Alle Dateitypen anzeigen"
            OptionNoCDRom.Text = "Ohne CD-Rom (schnell)"
            OptionWithCDRom.Text = "Mit CD-Rom (langsam)"

        Else
            Me.Text = "Options Explorer"
            Hinweis.Text = "To make the picture selection in explorer more effective, in case of extensive files and folders in the Explorer tree can be added virtual subdirectories."
            Label1.Text = "Number of photos for virtual subdirectories"
            Label2.Text = "Size of Thumbnails"
            Label3.Text = "Simple jump of lines when positioning"
            OptionSchnell.Text = "Low quality (fast)"
            OptionLangsam.Text = "Nest quality (slow)"
            OptionBearbeitbar.Text = "Show editable types"
            OptionAlle.Text = "Show all file types"
            OptionNoCDRom.Text = "Without CD-Rom (fast)"
            OptionWithCDRom.Text = "With CD-Rom (slow)"
        End If
    End Sub

    Private Sub ComboFüllen()
        Dim tt As String

        If deutsch Then
            ' The shown text is saved before Items.Clear and restored afterwards, so refilling the
            ' list keeps the visible selection.
            tt = ThumbSize_CB.Text
            ThumbSize_CB.Items.Clear()
            ThumbSize_CB.Items.Add("1 Klein")
            ThumbSize_CB.Items.Add("2 Mittelgroß")
            ThumbSize_CB.Items.Add("3 Groß")
            ThumbSize_CB.Text = tt
        Else
            tt = ThumbSize_CB.Text
            ThumbSize_CB.Items.Clear()
            ThumbSize_CB.Items.Add("1 Small")
            ThumbSize_CB.Items.Add("2 Medium")
            ThumbSize_CB.Items.Add("3 Large")
            ThumbSize_CB.Text = tt
        End If
    End Sub

    Private Sub HS1_Click() Handles HS1.Click
        Hilfe.Show()
    End Sub

    Private Sub Optionen_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Convert.ToInt32 rounds the decimal UpDown value. The result is also pushed into
        ' ImportBildExp.VB.
        SubNodeSize = Convert.ToInt32(SubNodeSize_UD.Value)
        ImportBildExp.VB.SubNodeSize = SubNodeSize
        ' Every item text in both languages starts with its size digit, so the first character is
        ' stored back as ThumbSize. Any other text keeps the previous size.
        If ThumbSize_CB.Text Like "[1-3]*" Then ThumbSize = ThumbSize_CB.Text.Substring(0, 1)
        Zeilensprung = Convert.ToInt32(Zeilensprung_UD.Value)
        ' SpeedVar keeps its old value if neither speed option is checked. ExpAlle and NoCDRom are
        ' always set to either "J" or "N".
        If OptionSchnell.Checked Then SpeedVar = "S"
        If OptionLangsam.Checked Then SpeedVar = "L"

        If OptionAlle.Checked = False Then ExpAlle = "N"
        If OptionAlle.Checked Then ExpAlle = "J"

        If OptionNoCDRom.Checked Then NoCDRom = "J"
        If OptionNoCDRom.Checked = False Then NoCDRom = "N"

        ' The explorer form is closed and shown again only after all settings are stored, and then
        ' Rahmen.Startansicht runs.
        ImportBildExp.Close()
        ImportBildExp.Show()
        Rahmen.Startansicht()
    End Sub

End Class
