''' <summary>
''' A form for editing a list of file types. Each grid row holds a type, its prototype and two
''' flags, "activated" and "connected". On load the rows come from the shared parallel arrays TYP,
''' PTP, AKT and VER, and the row count is the length of RAR. Deleting a row or closing the form
''' writes the grid back into those arrays, and RAR gets one pipe-joined string per row. Closing
''' first checks every row and cancels on the first problem, logging it through WriteProt. The
''' form's left, top and height are kept in RectTypen, which is read on load and saved to the
''' registry on close.
''' </summary>
Public Class Typen
    Private ladenok As Boolean = False

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim tmp() As String
        ' With no saved rectangle, a default "left;top;height" is built: the right edge sits
        ' RANDABSTAND inside Rahmen's right edge, the top is 2*RANDABSTAND below Rahmen's top, and
        ' the height is Rahmen's height minus 3*RANDABSTAND. For example, Rahmen.Right 1000, width
        ' 300 and RANDABSTAND 10 give a left of 690.
        If RectTypen = "" Then RectTypen = Rahmen.Right - Me.Width - RANDABSTAND & ";" & Rahmen.Top + 2 * RANDABSTAND & ";" & Rahmen.Height - 3 * RANDABSTAND
        ' The fields are read in the same order FormClosing writes them. A non-numeric field makes
        ' CInt throw here, outside the Try.
        tmp = RectTypen.Split(";"c)
        Me.Left = CInt(tmp(0))
        Me.Top = CInt(tmp(1))
        Me.Height = CInt(tmp(2))
        ' The grid fills the client area above the button panel, and Resize repeats this sizing.
        Grid.Height = Me.ClientSize.Height - ButtonPanel.Height
        ' A failure while filling or relabeling is shown in a message box, and the form still
        ' opens.
        Try
            ArraysToGrid()
            SpracheAnpassen()
        Catch ex As Exception
            If deutsch Then
                Kom = "Fehler beim Anzeigen der Dateitypen" & vbCrLf & ex.Message
            Else
                Kom = "Error by viewing of file types" & vbCrLf & ex.Message
            End If
            MessageBox.Show(Kom, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Adds one row per RAR entry, reading TYP, PTP, AKT and VER at the same index, so those arrays
    ''' must be at least as long as RAR. Only a flag value of exactly 1 becomes a checked box.
    ''' </summary>
    Private Sub ArraysToGrid()

        Dim i, j As Integer

        Grid.Rows.Clear()
        For i = 0 To RAR.Length - 1
            j = Grid.Rows.Add
            Grid.Rows(j).Cells(0).Value = TYP(i)
            Grid.Rows(j).Cells(1).Value = PTP(i)
            Grid.Rows(j).Cells(2).Value = (AKT(i) = 1)
            Grid.Rows(j).Cells(3).Value = (VER(i) = 1)

        Next
        ' Leaves no row highlighted after filling.
        Grid.ClearSelection()
    End Sub
    ''' <summary>
    ''' All five arrays are rebuilt from scratch to the grid's row count, so after a call they match
    ''' the grid exactly.
    ''' </summary>
    Private Sub GridToArrays()

        Dim i As Integer
        Dim aktiv, verbunden As String


        ReDim RAR(Grid.Rows.Count - 1)
        ReDim TYP(Grid.Rows.Count - 1)
        ReDim PTP(Grid.Rows.Count - 1)
        ReDim AKT(Grid.Rows.Count - 1)
        ReDim VER(Grid.Rows.Count - 1)

        For i = 0 To Grid.Rows.Count - 1
            ' EditedFormattedValue is used so that a checkbox change not yet committed still
            ' counts.
            If Convert.ToBoolean(Grid.Rows(i).Cells(2).EditedFormattedValue) Then
                aktiv = "1"
            Else
                aktiv = "0"
            End If
            If Convert.ToBoolean(Grid.Rows(i).Cells(3).EditedFormattedValue) Then
                verbunden = "1"
            Else
                verbunden = "0"
            End If

            ' For example, ".jpg", "x", checked, unchecked gives ".jpg|x|1|0". Value.ToString
            ' throws if a cell holds Nothing.
            RAR(i) = Grid.Rows(i).Cells(0).Value.ToString & "|" & Grid.Rows(i).Cells(1).Value.ToString & "|" & aktiv & "|" & verbunden
            TYP(i) = Grid.Rows(i).Cells(0).Value.ToString
            PTP(i) = Grid.Rows(i).Cells(1).Value.ToString
            AKT(i) = CInt(aktiv)
            VER(i) = CInt(verbunden)
        Next


    End Sub
    ''' <summary>
    ''' Sets the caption, column headers and button texts from the deutsch flag; when it is false,
    ''' the English texts are used.
    ''' </summary>
    Private Sub SpracheAnpassen()

        If deutsch Then
            Me.Text = "DateiTypen"
            Grid.Columns(0).HeaderText = "Dateityp"
            Grid.Columns(1).HeaderText = "Prototyp"
            Grid.Columns(2).HeaderText = "Aktiviert"
            Grid.Columns(3).HeaderText = "Verknüpft"
            B_Neu.Text = "Neuer Dateityp"
            B_Löschen.Text = "Dateityp löschen"
        Else
            Me.Text = "File types"
            Grid.Columns(0).HeaderText = "File type"
            Grid.Columns(1).HeaderText = "Prototype"
            Grid.Columns(2).HeaderText = "Activated"
            Grid.Columns(3).HeaderText = "Connected"
            B_Neu.Text = "New file type"
            B_Löschen.Text = "Delete file type"
        End If

    End Sub

    Private Sub B_Neu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles B_Neu.Click
        Dim j As Integer

        ' Commits any open edit first, so text typed in another cell is kept when the row is
        ' added.
        Grid.EndEdit()
        j = Grid.Rows.Add
        ' A new type starts as ".", so the user types after the dot that the close checks require
        ' as the first character.
        Grid.Rows(j).Cells(0).Value = "."
        Grid.Rows(j).Cells(1).Value = ""
        Grid.Rows(j).Cells(2).Value = 1
        Grid.Rows(j).Cells(3).Value = 0
        Grid.Rows(j).Cells(0).Selected = True
        ' BeginEdit(False) opens the editor without selecting the cell's text.
        Grid.BeginEdit(False)

    End Sub

    Private Sub B_Löschen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles B_Löschen.Click
        Dim i, z As Integer


        Grid.EndEdit()
        ' The arrays are brought in line with the grid before asking, so they are current even if
        ' the user declines.
        GridToArrays()
        ' The row of the current cell is the one removed; z is its one-based number for the
        ' question.
        i = Grid.CurrentCell.RowIndex
        z = i + 1
        ' Deletion is offered only while more than one row exists, so the last row cannot be
        ' removed.
        If Grid.Rows.Count > 1 Then
            If deutsch Then
                Kom = "     Möchten Sie Zeile " & z & " wirklich löschen ?"
            Else
                Kom = "     Are you sure you want to delete line " & z & " ?"
            End If
            ' Kom is set before the dialog opens. The row is removed only when AntwortJa is true
            ' after the dialog closes.
            Entscheiden.ShowDialog()
            If Not AntwortJa Then Exit Sub
            Grid.Rows.RemoveAt(i)
            ' Brings the arrays back in line with the grid.
            GridToArrays()
        End If


    End Sub

    ''' <summary>
    ''' A click on a checkbox in column 2 or 3 flips its value, based on the edited state, then
    ''' EndEdit commits it. The change therefore takes effect at once instead of when the cell loses
    ''' focus.
    ''' </summary>
    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

        If e.ColumnIndex = 2 Then
            Grid.BeginEdit(True)
            If Convert.ToBoolean(Grid.Rows(e.RowIndex).Cells(2).EditedFormattedValue) Then
                Grid.Rows(e.RowIndex).Cells(2).Value = False
            Else
                Grid.Rows(e.RowIndex).Cells(2).Value = True
            End If
            Grid.EndEdit()
        End If

        If e.ColumnIndex = 3 Then
            Grid.BeginEdit(True)
            If Convert.ToBoolean(Grid.Rows(e.RowIndex).Cells(3).EditedFormattedValue) Then
                Grid.Rows(e.RowIndex).Cells(3).Value = False
            Else
                Grid.Rows(e.RowIndex).Cells(3).Value = True
            End If
            Grid.EndEdit()
        End If


    End Sub
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown


        ' Closing with F2 goes through the same checks in FormClosing.
        If e.KeyCode = Keys.F2 Then ' F2
            Close()
        End If

    End Sub

    ''' <summary>
    ''' Rows are checked in order. On the first failure, a message is logged, the Protokoll window
    ''' is restored, a beep sounds with Rahmen's frequency and duration, and the close is cancelled.
    ''' Arrays and position are saved only when every row passes.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim i, j, zeile As Integer
        Dim eingabe As String

        Grid.EndEdit()
        For i = 0 To Grid.Rows.Count - 1

            ' Types are lowercased in the grid itself, so the stored TYP values and the
            ' comparisons below are lowercase.
            Grid.Rows(i).Cells(0).Value = Grid.Rows(i).Cells(0).Value.ToString.ToLower
            zeile = i + 1
            If Grid.Rows(i).Cells(0).Value Is Nothing Then
                If deutsch Then
                    Kom = "In Zeile " & zeile & " ist kein Dateityp eingetragen"
                Else
                    Kom = "In line " & zeile & " is no file type entered"
                End If
                Protokoll.WindowState = FormWindowState.Normal
                WriteProt(Kom, 0, "R")
                Console.Beep(Rahmen.FRQ, Rahmen.DUR)
                e.Cancel = True
                Exit Sub
            End If
            If Grid.Rows(i).Cells(1).Value.ToString Is Nothing Then
                If deutsch Then
                    Kom = "In Zeile " & zeile & " ist kein Prototyp eingetragen"
                Else
                    Kom = "In line " & zeile & " is no prototype entered"
                End If
                Protokoll.WindowState = FormWindowState.Normal
                WriteProt(Kom, 0, "R")
                Console.Beep(Rahmen.FRQ, Rahmen.DUR)
                e.Cancel = True
                Exit Sub
            End If
            If Grid.Rows(i).Cells(0).Value.ToString.Trim = "" Then
                If deutsch Then
                    Kom = "In Zeile " & zeile & " fehlt Dateityp"
                Else
                    Kom = "In line " & zeile & " is missing file type"
                End If
                Protokoll.WindowState = FormWindowState.Normal
                WriteProt(Kom, 0, "R")
                Console.Beep(Rahmen.FRQ, Rahmen.DUR)
                e.Cancel = True
                Exit Sub
            End If
            If Grid.Rows(i).Cells(1).Value.ToString.Trim = "" Then
                If deutsch Then
                    Kom = "In Zeile " & zeile & " fehlt Prototyp"
                Else
                    Kom = "In line " & zeile & " is missing prototype"
                End If
                Protokoll.WindowState = FormWindowState.Normal
                WriteProt(Kom, 0, "R")
                Console.Beep(Rahmen.FRQ, Rahmen.DUR)
                e.Cancel = True
                Exit Sub
            End If
            eingabe = Grid.Rows(i).Cells(0).Value.ToString
            ' The minimum is the dot plus two characters: ".jp" passes, ".j" is rejected.
            If eingabe.Length < 3 Then
                If deutsch Then
                    Kom = "Der Dateityp " & eingabe & " hat nicht die erforderliche Länge"
                Else
                    Kom = "The file type " & eingabe & " does not have the required length"
                End If
                Protokoll.WindowState = FormWindowState.Normal
                WriteProt(Kom, 0, "R")
                Console.Beep(Rahmen.FRQ, Rahmen.DUR)
                e.Cancel = True
                Exit Sub
            End If
            If eingabe.Substring(0, 1) <> "." Then
                If deutsch Then
                    Kom = "Der Dateityp '" & eingabe & "' muss mit einem Punkt beginnen!"
                Else
                    Kom = "The file tpye '" & eingabe & "' must begin with a point!"
                End If
                Protokoll.WindowState = FormWindowState.Normal
                WriteProt(Kom, 0, "R")
                Console.Beep(Rahmen.FRQ, Rahmen.DUR)
                e.Cancel = True
                Exit Sub
            End If
            ' Duplicates are looked up in the other rows of the grid, as they stand now.
            For j = 0 To Grid.Rows.Count - 1
                ' A row is not compared with itself. Rows after i are not lowercased yet, so the
                ' other value is lowercased here. ".JPG" in row 5 therefore matches ".jpg" in row
                ' 2, and Convert.ToString turns Nothing into an empty string.
                If i = j Then Continue For
                If eingabe = Convert.ToString(Grid.Rows(j).Cells(0).Value).ToLower Then
                    If deutsch Then
                        Kom = "Der Dateityp '" & eingabe & "' existiert mehrfach!"
                    Else
                        Kom = "The file tpye '" & eingabe & "' exists several times!!"
                    End If
                    Protokoll.WindowState = FormWindowState.Normal
                    WriteProt(Kom, 0, "R")
                    Console.Beep(Rahmen.FRQ, Rahmen.DUR)
                    e.Cancel = True
                    Exit Sub
                End If
            Next


        Next

        ' The arrays are written only after every row has passed the checks.
        GridToArrays()
        ' ImportBildExp's Timer1 is started only while that form is visible.
        If ImportBildExp.Visible Then ImportBildExp.Timer1.Start()

        subkey = rkey.OpenSubKey("Software\FastImageViewer", True)
        ' Left, top and height are stored in the order Me_Load parses them; the width is not kept.
        RectTypen = Me.Left & ";" & Me.Top & ";" & Me.Height
        subkey.SetValue("RectTypen", RectTypen)
        subkey.Close()

    End Sub


    ''' <summary>The first cell is in edit mode from the start; its editor gets the cell's value.</summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Grid.RefreshEdit()
    End Sub

    Private Sub Typen_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the grid filling the space above the button panel as the form's height changes.
        Grid.Height = Me.ClientSize.Height - ButtonPanel.Height
    End Sub
End Class
