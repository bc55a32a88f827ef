' Gives the fields of an editing panel spreadsheet-like keyboard movement, with one KeyDown
' handler per text box and all handlers sharing one pattern. Enter, Tab or Down moves focus
' forward along a fixed chain: 15, 16, 21, 21A, 22, 25, 26, 23, 24, 27, 27A, 28, 30A, 30B, 29, 30,
' 31 through 35, then 36. Up walks the same chain backwards. PageDown runs Button1_Click from any
' field. Escape returns focus to DataGridView1, and the form-level field tryb decides whether the
' grid's current row is removed or the grid's selection handler is re-run. Four handlers fill an
' empty neighbouring field from a glowna lookup, and two refuse to move forward until
' glowna.txt_to_date yields something IsDate accepts.
Option Explicit On
Imports MySql.Data.MySqlClient

Partial Public Class Form1_stara
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' TextBox15 is the head of the chain. Its Up target, TextBox14, is the only focus target
    ''' outside the chain, and every later handler repeats this block with only its neighbours
    ''' changed.
    ''' </summary>
    Private Sub TextBox15_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox15.KeyDown
        ' KeyData carries modifier bits, so only bare keys match here: Shift+Tab or Ctrl+Enter
        ' fail all three tests. KeyData is a single value, so at most one of the separate If
        ' blocks below can fire for one key.
        If (e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down) Then
            TextBox16.Focus()
            ' Puts the caret at the start of the next box with nothing selected, so typing inserts
            ' before any existing text rather than replacing it.
            TextBox16.SelectionStart = 0
            TextBox16.SelectionLength = 0
            ' Suppressing the key marks it handled and stops the matching KeyPress, so Enter or
            ' Tab is not also delivered to the box that now has focus.
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.PageDown) Then
            ' The text box is passed as sender and the KeyEventArgs as the EventArgs, so
            ' Button1_Click must work without assuming its sender is Button1.
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Up) Then
            ' Up leaves the chain for TextBox14, which has no handler in this group.
            TextBox14.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Escape) Then
            ' Only in the "dopisanie" mode does Escape discard the grid row being edited. Every
            ' other value of tryb takes the Else path. CurrentRow must be non-null here, or
            ' reading its Index throws.
            If tryb = "dopisanie" Then
                ' Rows(CurrentRow.Index) is the current row itself. Removing it lets the grid pick
                ' a new current row before focus returns to it.
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                ' Moving focus to the grid does not change its selection, so SelectionChanged
                ' would not fire on its own. The handler is called directly instead. In this
                ' branch Escape is not suppressed.
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Second link. Forward goes to TextBox21, the first date field, with the caret at its start;
    ''' Up goes back to TextBox15.
    ''' </summary>
    Private Sub TextBox16_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox16.KeyDown
        If (e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down) Then
            TextBox21.Focus()
            TextBox21.SelectionStart = 0
            TextBox21.SelectionLength = 0
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Up) Then
            TextBox15.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Escape) Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' First date field. Forward movement is gated on the text converting to a date, while Up,
    ''' PageDown and Escape are not gated, so the user can still leave with an invalid value.
    ''' </summary>
    Private Sub TextBox21_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox21.KeyDown
        If (e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down) Then
            ' The raw text goes through glowna.txt_to_date and the result is tested with IsDate.
            ' When the test fails, focus stays in this box.
            If IsDate(glowna.txt_to_date(TextBox21.Text)) Then
                TextBox21A.Focus()
                e.SuppressKeyPress = True
            Else
                ' On a failed check the caret returns to the start and the key is not suppressed,
                ' so the box's own handling of the key still runs.
                TextBox21.SelectionStart = 0
                TextBox21.SelectionLength = 0
            End If
        End If

        ' PageDown skips the date check, so Button1_Click can run while TextBox21 still holds text
        ' that fails the forward test.
        If (e.KeyData = Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Up) Then
            TextBox16.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Escape) Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' TextBox21A sits between the date field and TextBox22. Going Up resets the date field's caret
    ''' the same way forward entry into it does.
    ''' </summary>
    Private Sub TextBox21A_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox21A.KeyDown
        If (e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down) Then
            TextBox22.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Up) Then
            TextBox21.Focus()
            TextBox21.SelectionStart = 0
            TextBox21.SelectionLength = 0
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Escape) Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' TextBox22 jumps forward to TextBox25 rather than TextBox23, because 25 and 26 come before 23
    ''' and 24 in the chain.
    ''' </summary>
    Private Sub TextBox22_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox22.KeyDown
        If (e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down) Then
            TextBox25.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Up) Then
            TextBox21A.Focus()
            TextBox21A.SelectionStart = 0
            TextBox21A.SelectionLength = 0
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Escape) Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' TextBox23 is reached from TextBox26. Leaving forward may prefill TextBox24 before focus
    ''' moves there.
    ''' </summary>
    Private Sub TextBox23_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox23.KeyDown
        If (e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down) Then
            ' The lookup runs only when this box has text and TextBox24 is empty. For example,
            ' with TextBox23 holding "x" and TextBox24 empty, TextBox24 gets
            ' glowna.kody_pocztowe("x"). If TextBox24 already has anything, it is left alone, so
            ' returning and leaving again never overwrites a typed or earlier value.
            If (Len(TextBox23.Text) > 0 And Len(TextBox24.Text) = 0) Then
                TextBox24.Text = glowna.kody_pocztowe(TextBox23.Text)
            End If
            TextBox24.Focus()
            TextBox24.SelectionStart = 0
            ' Selects all of TextBox24's text, prefilled or not. With 6 characters the selection
            ' spans 0 to 6, so the first key typed replaces the whole value.
            TextBox24.SelectionLength = Len(TextBox24.Text)
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        ' Up goes to TextBox26, its predecessor in the chain, not to TextBox22.
        If (e.KeyData = Keys.Up) Then
            TextBox26.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Escape) Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' TextBox24 leads forward into TextBox27, the second date-gated field.
    ''' </summary>
    Private Sub TextBox24_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox24.KeyDown
        If (e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down) Then
            TextBox27.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Up) Then
            TextBox23.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Escape) Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' TextBox25 follows TextBox22. On forward exit it fills an empty TextBox26 from
    ''' glowna.kody_krajow before moving there.
    ''' </summary>
    Private Sub TextBox25_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox25.KeyDown
        If (e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down) Then
            ' Same guard as the other lookups: a non-empty source and an empty target. Here the
            ' target's text is not selected afterwards.
            If (Len(TextBox25.Text) > 0 And Len(TextBox26.Text) = 0) Then
                TextBox26.Text = glowna.kody_krajow(TextBox25.Text)
            End If
            TextBox26.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Up) Then
            TextBox22.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Escape) Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Forward from TextBox26 drops back in numbering to TextBox23, with the caret at its start. Up
    ''' returns to TextBox25.
    ''' </summary>
    Private Sub TextBox26_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox26.KeyDown
        If (e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down) Then
            TextBox23.Focus()
            TextBox23.SelectionStart = 0
            TextBox23.SelectionLength = 0
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Up) Then
            TextBox25.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Escape) Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Second date gate, with the same rules as TextBox21. Only a value that passes IsDate after
    ''' glowna.txt_to_date lets Enter, Tab or Down reach TextBox27A.
    ''' </summary>
    Private Sub TextBox27_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox27.KeyDown
        If (e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down) Then
            If IsDate(glowna.txt_to_date(TextBox27.Text)) Then
                TextBox27A.Focus()
                e.SuppressKeyPress = True
            Else
                TextBox27.SelectionStart = 0
                TextBox27.SelectionLength = 0
            End If
        End If
        If (e.KeyData = Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Up) Then
            TextBox24.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Escape) Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' TextBox27A moves on to TextBox28. Going Up reaches the date box without resetting its caret,
    ''' unlike the TextBox21A handler.
    ''' </summary>
    Private Sub TextBox27A_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox27A.KeyDown
        If (e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down) Then
            TextBox28.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Up) Then
            TextBox27.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Escape) Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' TextBox28 skips ahead to TextBox30A, the country-style pair that precedes TextBox29 and
    ''' TextBox30 in the chain.
    ''' </summary>
    Private Sub TextBox28_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox28.KeyDown
        If (e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down) Then
            TextBox30A.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        ' Going back up into TextBox27A puts the caret at its start with nothing selected.
        If (e.KeyData = Keys.Up) Then
            TextBox27A.Focus()
            TextBox27A.SelectionStart = 0
            TextBox27A.SelectionLength = 0
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Escape) Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' TextBox29 is entered from TextBox30B, and its Up key returns there. Forward exit may prefill
    ''' TextBox30.
    ''' </summary>
    Private Sub TextBox29_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox29.KeyDown
        If (e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down) Then
            ' Fills TextBox30 with glowna.kody_pocztowe of this box's text only when TextBox30 is
            ' empty. Unlike the TextBox23 case, no selection is set in TextBox30 afterwards.
            If (Len(TextBox29.Text) > 0 And Len(TextBox30.Text) = 0) Then
                TextBox30.Text = glowna.kody_pocztowe(TextBox29.Text)
            End If
            TextBox30.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Up) Then
            TextBox30B.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Escape) Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' TextBox30 starts the straight tail of the chain, where each box's forward and Up targets are
    ''' simply the next and previous numbers.
    ''' </summary>
    Private Sub TextBox30_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox30.KeyDown
        If (e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down) Then
            TextBox31.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Up) Then
            TextBox29.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Escape) Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' TextBox30A mirrors TextBox25: an empty TextBox30B receives glowna.kody_krajow of this text,
    ''' then gets focus.
    ''' </summary>
    Private Sub TextBox30A_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox30A.KeyDown
        If (e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down) Then
            ' If TextBox30A is empty nothing is looked up. If TextBox30B is already filled, its
            ' text is kept as is.
            If (Len(TextBox30A.Text) > 0 And Len(TextBox30B.Text) = 0) Then
                TextBox30B.Text = glowna.kody_krajow(TextBox30A.Text)
            End If
            TextBox30B.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Up) Then
            TextBox28.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Escape) Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' TextBox30B moves forward to TextBox29, completing the detour before the tail that runs from
    ''' TextBox30 to TextBox35.
    ''' </summary>
    Private Sub TextBox30B_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox30B.KeyDown
        If (e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down) Then
            TextBox29.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Up) Then
            TextBox30A.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Escape) Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' TextBox31 moves forward to TextBox32 and back to TextBox30. No lookup or date check applies
    ''' to the remaining fields.
    ''' </summary>
    Private Sub TextBox31_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox31.KeyDown
        If (e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down) Then
            TextBox32.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Up) Then
            TextBox30.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Escape) Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' TextBox32 links TextBox31 and TextBox33. PageDown and Escape behave exactly as in the head
    ''' handler.
    ''' </summary>
    Private Sub TextBox32_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox32.KeyDown
        If (e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down) Then
            TextBox33.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Up) Then
            TextBox31.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Escape) Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' TextBox33 links TextBox32 and TextBox34.
    ''' </summary>
    Private Sub TextBox33_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox33.KeyDown
        If (e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down) Then
            TextBox34.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Up) Then
            TextBox32.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Escape) Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' TextBox34 links TextBox33 and TextBox35.
    ''' </summary>
    Private Sub TextBox34_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox34.KeyDown
        If (e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down) Then
            TextBox35.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Up) Then
            TextBox33.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Escape) Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' TextBox35 is the last handler in this group. Forward hands focus to TextBox36, which this
    ''' group does not handle, and Up returns to TextBox34.
    ''' </summary>
    Private Sub TextBox35_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox35.KeyDown
        If (e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down) Then
            TextBox36.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Up) Then
            TextBox34.Focus()
            e.SuppressKeyPress = True
        End If
        If (e.KeyData = Keys.Escape) Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                ' As in every handler, the row removal and the focus change happen together. After
                ' Escape in "dopisanie" mode, the grid has focus and one fewer row.
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
End Class
