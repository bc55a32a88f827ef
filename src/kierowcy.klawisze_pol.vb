' Keyboard handling for the kierowcy form: each text field's KeyDown handler moves focus forward
' on Enter, Tab or Down and back on Up, so the fields form fixed chains that end in a save. One
' chain runs TextBox1 to TextBox8A and ends in zapisz_kierowcy, one runs TextBox31 to TextBox37
' and ends in zapisz_pojazd1, and one runs TextBox41 to TextBox46 and ends in zapisz_pojazd2.
' PageDown saves from any field of its chain, and Escape calls only wylacz. The shared tryb field
' decides whether new numbers and names are first checked with count queries through
' glowna.myCommand, with _okno_ shown modally as the warning. ComboBox61 suggests names while
' typing and works with DataGridView4, TextBox51 and TextBox52 drive the search panel, and
' DataGridView4 maps function keys to the toolbar buttons.
Imports System.Drawing.Image
Imports MySql.Data.MySqlClient
Partial Public Class kierowcy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared without a type, so it holds an Object; it drops by one when Escape discards a new,
    ''' unsaved row from DataGridView4.
    ''' </summary>
    Dim ile_zestawow
    ''' <summary>
    ''' "dopisanie" switches on the duplicate checks for registration numbers and fleet names; any
    ''' other value skips them. Escape in ComboBox61 clears it.
    ''' </summary>
    Public tryb As String

    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TextBox35 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox36 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox45 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox44 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox43 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox42 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox41 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox8A As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5A As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Search panel that holds TextBox51 and TextBox52; Escape in either box hides it.
    ''' </summary>
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents TextBox52 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox51 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox62 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' KeyData carries the modifier keys too, so only an unmodified key matches; Shift+F8, for
    ''' example, triggers nothing. Each match calls the toolbar handler directly, passing the
    ''' KeyEventArgs as its EventArgs.
    ''' </summary>
    Private Sub DataGridView4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView4.KeyDown
        If e.KeyData = Keys.Escape Then ToolStripButton1_Click(sender, e)
        If e.KeyData = Keys.F4 Then ToolStripButton2_Click(sender, e)
        If e.KeyData = Keys.F5 Then ToolStripButton3_Click(sender, e)
        If e.KeyData = Keys.F8 Then ToolStripButton4_Click(sender, e)    'usun
        If e.KeyData = Keys.F9 Then ToolStripButton5_Click(sender, e)     'dopisz
        If e.KeyData = Keys.F12 Then ToolStripButton6_Click(sender, e)     ' wyszukaj

    End Sub

    ''' <summary>
    ''' First field of the first chain, so its Up branch is empty and focus stays put.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown  'nazwisko kierowcy
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox4.Focus()
            ' Suppressing the key press keeps Enter or the arrow from also reaching the text box
            ' after focus has moved on.
            e.SuppressKeyPress = True
        End If
        ' The save runs before wylacz, so it still sees the values in the fields.
        If e.KeyData = Keys.PageDown Then
            zapisz_kierowcy()
            wylacz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
        End If
        ' Escape is not suppressed here, unlike the other keys, and nothing is saved first.
        If e.KeyData = Keys.Escape Then wylacz()
    End Sub
    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox5.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz_kierowcy()
            wylacz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox1.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then wylacz()
    End Sub
    ''' <summary>
    ''' Down from TextBox5 goes to TextBox5A, and Up from TextBox5A comes back here, so the two stay
    ''' paired.
    ''' </summary>
    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox5A.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz_kierowcy()
            wylacz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox4.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then wylacz()
    End Sub
    Private Sub TextBox5A_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5A.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox6.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz_kierowcy()
            wylacz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox5.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then wylacz()
    End Sub
    ''' <summary>
    ''' Down skips straight to TextBox8, and TextBox8 goes back here on Up, so the chain has no gap
    ''' between them.
    ''' </summary>
    Private Sub TextBox6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown   'adres
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox8.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz_kierowcy()
            wylacz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox5A.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then wylacz()
    End Sub
    Private Sub TextBox7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox8.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz_kierowcy()
            wylacz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox6.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then wylacz()
    End Sub
    Private Sub TextBox8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox8.KeyDown    'miasto
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox8A.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz_kierowcy()
            wylacz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox6.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then wylacz()
    End Sub
    ''' <summary>
    ''' Last field of the chain: Enter, Tab and Down save just as PageDown does, instead of moving
    ''' on.
    ''' </summary>
    Private Sub TextBox8A_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox8A.KeyDown  'kod pocztowy
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            zapisz_kierowcy()
            wylacz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz_kierowcy()
            wylacz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox8.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then wylacz()
    End Sub

    ''' <summary>
    ''' Opens the first vehicle chain. In "dopisanie" mode the number is checked against
    ''' pojazd1.nr_rej1 before focus may move to TextBox32.
    ''' </summary>
    Private Sub TextBox31_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox31.KeyDown  'nr rejestracyjny 1
        Dim ile As Object
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            ' An empty number ends the handler at once: focus stays, the key is not suppressed and
            ' no query runs.
            If Len(TextBox31.Text) = 0 Then
                Exit Sub
            End If

            If tryb = "dopisanie" Then
                ' The escaped text sits inside single quotes, so a quote typed in the number
                ' cannot end the string literal early.
                glowna.sql = "select count(*) from pojazd1 where nr_rej1='" & MySqlHelper.EscapeString(TextBox31.Text) & "' ;"
                glowna.myCommand.CommandText = glowna.sql
                ' ExecuteScalar returns the count as an Object, and the comparison below is made
                ' late-bound. For example, a count of 1 shows the warning, while 0 moves on to
                ' TextBox32.
                ile = glowna.myCommand.ExecuteScalar
                ' On a duplicate, the dialog opens and focus stays in TextBox31 so the number can
                ' be changed.
                If ile > 0 Then
                    _okno_.Label1.Text = "Jest już taki numer!"
                    _okno_.ShowDialog()
                Else
                    TextBox32.Focus()
                    e.SuppressKeyPress = True
                End If
            Else
                TextBox32.Focus()
                e.SuppressKeyPress = True
            End If

        End If
        ' PageDown calls zapisz_pojazd1 straight away; the count check above runs only on Enter,
        ' Tab or Down.
        If e.KeyData = Keys.PageDown Then
            zapisz_pojazd1()
            wylacz()
            e.SuppressKeyPress = True
        End If
        ' First field of this chain, so Up does nothing.
        If e.KeyData = Keys.Up Then
        End If
        If e.KeyData = Keys.Escape Then wylacz()
    End Sub
    Private Sub TextBox32_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox32.KeyDown  'dowod  1
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox33.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz_pojazd1()
            wylacz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox31.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then wylacz()
    End Sub
    Private Sub TextBox33_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox33.KeyDown 'do kiedy doa1
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox34.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz_pojazd1()
            wylacz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox32.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then wylacz()
    End Sub
    Private Sub TextBox34_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox34.KeyDown 'przeglad do
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox35.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz_pojazd1()
            wylacz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox33.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then wylacz()
    End Sub
    Private Sub TextBox35_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox35.KeyDown 'plomba
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox36.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz_pojazd1()
            wylacz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox34.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then wylacz()
    End Sub
    ''' <summary>
    ''' Down leads to TextBox37, the last field, whose Enter saves the record.
    ''' </summary>
    Private Sub TextBox36_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox36.KeyDown 'kto
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox37.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz_pojazd1()
            wylacz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox35.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then wylacz()
    End Sub
    ''' <summary>
    ''' Before saving, the field is forced into the allowed set: "A", "N" and "S" are kept, and
    ''' anything else, such as "B" or an empty box, becomes "A". PageDown below saves without this
    ''' step.
    ''' </summary>
    Private Sub TextBox37_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox37.KeyDown  'kat A ,N S 1
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            If TextBox37.Text = "A" Or TextBox37.Text = "N" Or TextBox37.Text = "S" Then
            Else
                TextBox37.Text = "A"
            End If
            ' The fix-up above runs first, so zapisz_pojazd1 sees the corrected value.
            zapisz_pojazd1()
            wylacz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz_pojazd1()
            wylacz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox36.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then wylacz()
    End Sub

    ''' <summary>
    ''' Same flow as TextBox31, but the count query uses pojazd2.nr_rej2, and a unique number moves
    ''' focus to TextBox42.
    ''' </summary>
    Private Sub TextBox41_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox41.KeyDown 'nr rejestracyjny 2
        Dim ile As Object
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            If Len(TextBox41.Text) = 0 Then
                Exit Sub
            End If

            If tryb = "dopisanie" Then
                ' Same quoting rule as the pojazd1 query: the value is escaped and wrapped in
                ' single quotes.
                glowna.sql = "select count(*) from pojazd2 where nr_rej2='" & MySqlHelper.EscapeString(TextBox41.Text) & "' ;"
                glowna.myCommand.CommandText = glowna.sql
                ile = glowna.myCommand.ExecuteScalar
                If ile > 0 Then
                    _okno_.Label1.Text = "Jest już taki numer!"
                    _okno_.ShowDialog()
                Else
                    TextBox42.Focus()
                    e.SuppressKeyPress = True
                End If
            Else
                TextBox42.Focus()
                e.SuppressKeyPress = True
            End If

        End If
        If e.KeyData = Keys.PageDown Then
            zapisz_pojazd2()
            wylacz()
            e.SuppressKeyPress = True
        End If
        ' First field of the second vehicle chain, so Up has no target.
        If e.KeyData = Keys.Up Then
        End If
        If e.KeyData = Keys.Escape Then wylacz()
    End Sub
    Private Sub TextBox42_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox42.KeyDown  'dowod 2
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox43.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz_pojazd2()
            wylacz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox41.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then wylacz()
    End Sub
    Private Sub TextBox43_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox43.KeyDown 'do kiedy  2
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox44.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz_pojazd2()
            wylacz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox42.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then wylacz()
    End Sub
    Private Sub TextBox44_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox44.KeyDown 'przeglad 2
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox45.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz_pojazd2()
            wylacz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox43.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then wylacz()
    End Sub
    Private Sub TextBox45_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox45.KeyDown 'plomba 2
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox46.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz_pojazd2()
            wylacz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox44.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then wylacz()
    End Sub
    ''' <summary>
    ''' Last field of the second vehicle chain, with the same A/N/S fix-up as TextBox37, followed by
    ''' zapisz_pojazd2.
    ''' </summary>
    Private Sub TextBox46_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox46.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            If TextBox46.Text = "A" Or TextBox46.Text = "N" Or TextBox46.Text = "S" Then
            Else
                TextBox46.Text = "A"
            End If
            zapisz_pojazd2()
            wylacz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            zapisz_pojazd2()
            wylacz()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox45.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then wylacz()
    End Sub

    ''' <summary>
    ''' First search box. Enter, Tab or Down moves to TextBox52 without searching, while PageDown
    ''' searches at once.
    ''' </summary>
    Private Sub TextBox51_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox51.KeyDown 'wyszukaj
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox52.Focus()
            ' Puts the caret at the start of TextBox52 with nothing selected, so typing adds to
            ' the existing text instead of replacing it.
            TextBox52.SelectionStart = 0
            TextBox52.SelectionLength = 0
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            ' Runs the same handler as F12 in DataGridView4, with this text box as the sender.
            ToolStripButton6_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
        End If
        ' Hides the panel and returns focus to the grid of the open tab: tab 0 goes to
        ' DataGridView1, 1 to DataGridView2 and 2 to DataGridView3. For any other tab index, focus
        ' is not moved.
        If e.KeyData = Keys.Escape Then
            Panel5.Visible = False
            If TabControl1.SelectedIndex = 0 Then DataGridView1.Focus()
            If TabControl1.SelectedIndex = 1 Then DataGridView2.Focus()
            If TabControl1.SelectedIndex = 2 Then DataGridView3.Focus()

        End If
    End Sub
    ''' <summary>
    ''' Second search box: Enter, Tab, Down and PageDown all run the search, and Up goes back to
    ''' TextBox51.
    ''' </summary>
    Private Sub TextBox52_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox52.KeyDown  'wyszukaj bez zmiany hasla
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            ToolStripButton6_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            ToolStripButton6_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox51.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
            Panel5.Visible = False
            If TabControl1.SelectedIndex = 0 Then DataGridView1.Focus()
            If TabControl1.SelectedIndex = 1 Then DataGridView2.Focus()
            If TabControl1.SelectedIndex = 2 Then DataGridView3.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Keeps the combo box text in upper case while the user types.
    ''' </summary>
    Private Sub ComboBox61_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox61.TextChanged

        ' Assigning Text moves the caret, so its position is saved and put back. For example,
        ' typing "kow" becomes "KOW" with the caret still at 3.
        Dim p As Integer = ComboBox61.SelectionStart
        ComboBox61.Text = ComboBox61.Text.ToUpper
        ComboBox61.SelectionStart = p


    End Sub
    ''' <summary>
    ''' Rebuilds the suggestion list after each ordinary key is released.
    ''' </summary>
    Private Sub ComboBox61_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox61.KeyUp   'nazwisko kierowcy we flocie
        ' Navigation and commit keys are skipped, so moving through the open list or confirming a
        ' choice does not rebuild it.
        If e.KeyData = Keys.Down Or e.KeyData = Keys.Up Or e.KeyData = Keys.Enter Or e.KeyData = Keys.Escape Or e.KeyData = Keys.PageDown Then
            Exit Sub
        End If
        Dim wpisany_tekst As String = ""
        ' Len is used as the condition, so any length other than zero counts as true.
        If Len(ComboBox61.Text) Then wpisany_tekst = ComboBox61.Text
        ' The combo box is opened only when sprawdz_nazwiska leaves items in it.
        sprawdz_nazwiska()
        If ComboBox61.Items.Count > 0 Then
            ComboBox61.DroppedDown = True
        Else
            ' With no items, an empty entry is added and the list is closed. Any exception from
            ' closing it is caught and ignored.
            ComboBox61.Items.Add("")

            Try
                ComboBox61.DroppedDown = False
            Catch
            End Try
        End If

        ' Puts back what the user typed, because opening or filling the list can change Text, and
        ' moves the caret to the end so typing carries on there.
        If Len(wpisany_tekst) > 0 Then
            ComboBox61.Text = wpisany_tekst
            ComboBox61.SelectionStart = Len(ComboBox61.Text)

        End If

    End Sub
    ''' <summary>
    ''' Handles the fleet name field. Enter or Tab confirms the name, PageDown saves the fleet row,
    ''' Down moves on only while the list is closed, and Escape may discard a new row.
    ''' </summary>
    Private Sub ComboBox61_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox61.KeyDown   'nazwisko kierowcy we flocie
        Dim ile As Object
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Then
            If tryb = "dopisanie" Then
                ' The name first goes through glowna.format_utf, and the result is then escaped,
                ' so the query compares the same form of the name.
                glowna.sql = "select count(*) from flota where nazwisko='" + MySqlHelper.EscapeString(glowna.format_utf(ComboBox61.Text)) + "'  ;"
                glowna.myCommand.CommandText = glowna.sql
                ile = glowna.myCommand.ExecuteScalar
                ' Unlike the registration check, this is only a warning: after the dialog closes,
                ' focus still moves to TextBox62.
                If ile > 0 Then
                    _okno_.Label1.Text = "Kierowca już ma przypisanie"
                    _okno_.ShowDialog()

                End If

            End If
            ' The suggestions are cleared after focus moves, so the next KeyUp in this box starts
            ' from an empty list.
            TextBox62.Focus()
            e.SuppressKeyPress = True
            ComboBox61.Items.Clear()

        End If

        ' Saves the fleet row with zapisz_flota before wylacz, without the duplicate check that
        ' Enter runs.
        If e.KeyData = Keys.PageDown Then
            zapisz_flota()
            wylacz()
            e.SuppressKeyPress = True

        End If
        ' While the list is open, Down is left to the ComboBox to move through the suggestions;
        ' only when it is closed does Down move on to TextBox62.
        If e.KeyData = Keys.Down And Not ComboBox61.DroppedDown Then
            TextBox62.Focus()
            e.SuppressKeyPress = True
        End If
        ' Escape with the list open is left to the ComboBox, which closes the list. With the list
        ' closed in "dopisanie" mode, the current grid row is removed and ile_zestawow is decremented, so
        ' CurrentRow must not be Nothing here. tryb is cleared first, as the removal runs wylacz
        ' through SelectionChanged.
        If e.KeyData = Keys.Escape And Not ComboBox61.DroppedDown Then
            If tryb = "dopisanie" Then
                tryb = ""
                DataGridView4.Rows.Remove(DataGridView4.Rows(DataGridView4.CurrentRow.Index))
                ile_zestawow -= 1
                e.SuppressKeyPress = True
                DataGridView4.Focus()
            Else
                ' Outside "dopisanie" mode no row is removed, and DataGridView4_SelectionChanged
                ' is called directly, because giving the grid focus does not raise that event on
                ' its own.
                DataGridView4.Focus()
                DataGridView4_SelectionChanged(sender, e)
            End If
        End If
    End Sub

End Class
