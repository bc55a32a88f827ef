' Keyboard handling for a chain of address text boxes on form3. Enter, Tab or Down moves focus
' forward through TextBox12–17 and TextBox21–24, Up moves back, PageDown runs Button1_Click, and
' Escape returns to DataGridView1. Two of the boxes hold a code that fills the next box before
' focus moves: first through glowna.kody_pocztowe, then through a cascade of single-value queries
' against table zt on the shared glowna.myCommand, escaped with MySqlHelper from the imported
' namespace. Every handler reads the form's tryb field to decide whether Escape removes the grid's
' current row or only re-runs DataGridView1_SelectionChanged.
Imports MySql.Data.MySqlClient
Partial Public Class form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declaring these three boxes WithEvents is what lets the Handles TextBox22.KeyDown,
    ''' TextBox23.KeyDown and TextBox24.KeyDown clauses further down attach to them; without it
    ''' those handlers would not compile.
    ''' </summary>
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox


#Region "Obsluga_klawiszy_form"

    ''' <summary>
    ''' First box handled here: forward keys go to TextBox13 and Up goes back to TextBox11, so the
    ''' Focus targets across these handlers together define the field order the user walks.
    ''' </summary>
    Private Sub TextBox12_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox12.KeyDown
        ' KeyData carries modifier bits, so only the bare Enter, Tab or Down key matches;
        ' Shift+Tab or Ctrl+Down match no branch and keep their default behaviour.
        ' SuppressKeyPress stops the matched key from also producing a KeyPress in the box.
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox13.Focus()
            e.SuppressKeyPress = True
        End If

        ' PageDown acts as a shortcut for Button1, passing this box as sender and the KeyEventArgs
        ' as the plain EventArgs the click handler takes.
        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox11.Focus()
            e.SuppressKeyPress = True
        End If
        ' Escape leaves the fields for the grid, and what happens to the grid depends on tryb.
        If e.KeyData = Keys.Escape Then
            ' In the "dopisanie" mode the grid's current row is removed before focus goes back,
            ' which needs DataGridView1 to have a current row at that moment.
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                ' In any other mode no row is removed; focus returns to the grid and its
                ' SelectionChanged handler is called directly with this box and the key args, so
                ' the grid's selection logic runs again. The Escape key is not suppressed on this
                ' path.
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Second box: forward to TextBox14, back to TextBox12; PageDown and Escape behave as in
    ''' TextBox12_KeyDown.
    ''' </summary>
    Private Sub TextBox13_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox13.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox14.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox12.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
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
    ''' Code box of the first pair: on a forward key it may fill TextBox15 from the code in
    ''' TextBox14 before moving focus there, narrowing database lookups by TextBox16 when that box
    ''' is not empty.
    ''' </summary>
    Private Sub TextBox14_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox14.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            ' The fill runs only when a code was typed and TextBox15 is still empty, so text the
            ' user already put in TextBox15 is never overwritten; with an empty code nothing is
            ' looked up and focus simply moves on.
            If Len(TextBox14.Text) > 0 And Len(TextBox15.Text) = 0 Then
                ' glowna.kody_pocztowe is tried first; the database queries below run only if it
                ' hands back an empty string.
                TextBox15.Text = glowna.kody_pocztowe(TextBox14.Text)
                Dim kod As String = TextBox14.Text
                ' Each of the seven blocks below runs only while TextBox15 is still empty, so the
                ' first query yielding a non-empty value wins and the rest are skipped. Order:
                ' modb by kodb, then miejscowosc_zal1, miejscowosc2_zal1, miejscowosc3_zal1, then
                ' the same three for zal2, each matched on its paired code column.
                With TextBox15
                    If Len(.Text) = 0 Then
                        ' The code and optional country are passed through
                        ' MySqlHelper.EscapeString. When TextBox16 is empty the IIf yields an
                        ' empty string and the nip_kraj condition is dropped; e.g. code 12-345
                        ' with country DE adds and nip_kraj='DE', while with no country any row
                        ' with that code matches. limit 1 keeps the result to one row.
                        glowna.sql = "select modb from zt where kodb='" & MySqlHelper.EscapeString(kod) & "' " & IIf(Len(TextBox16.Text) > 0, " and nip_kraj='" & MySqlHelper.EscapeString(TextBox16.Text) & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        ' ExecuteScalar returns Nothing when no row matches and DBNull for a NULL
                        ' column; Convert.ToString turns both into an empty string, which lets the
                        ' next block's Len test go on to the following column. glowna.sql and
                        ' CommandText are overwritten each time, so afterwards they hold only the
                        ' last query run.
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        ' Same lookup against the miejscowosc_zal1 and kod_zal1 columns, with
                        ' nip_kraj_zal1 as the country filter.
                        glowna.sql = "select miejscowosc_zal1 from zt where kod_zal1='" & MySqlHelper.EscapeString(kod) & "' " & IIf(Len(TextBox16.Text) > 0, " and nip_kraj_zal1='" & MySqlHelper.EscapeString(TextBox16.Text) & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc2_zal1 from zt where kod2_zal1='" & MySqlHelper.EscapeString(kod) & "' " & IIf(Len(TextBox16.Text) > 0, " and nip_kraj2_zal1='" & MySqlHelper.EscapeString(TextBox16.Text) & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc3_zal1 from zt where kod3_zal1='" & MySqlHelper.EscapeString(kod) & "' " & IIf(Len(TextBox16.Text) > 0, " and nip_kraj3_zal1='" & MySqlHelper.EscapeString(TextBox16.Text) & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc_zal2 from zt where kod_zal2='" & MySqlHelper.EscapeString(kod) & "' " & IIf(Len(TextBox16.Text) > 0, " and nip_kraj_zal2='" & MySqlHelper.EscapeString(TextBox16.Text) & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc2_zal2 from zt where kod2_zal2='" & MySqlHelper.EscapeString(kod) & "' " & IIf(Len(TextBox16.Text) > 0, " and nip_kraj2_zal2='" & MySqlHelper.EscapeString(TextBox16.Text) & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc3_zal2 from zt where kod3_zal2='" & MySqlHelper.EscapeString(kod) & "' " & IIf(Len(TextBox16.Text) > 0, " and nip_kraj3_zal2='" & MySqlHelper.EscapeString(TextBox16.Text) & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                End With
            End If
            ' Focus moves to TextBox15 whether or not a value was found, so the user can type or
            ' correct it there.
            TextBox15.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox13.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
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
    ''' Pass-through box: forward to TextBox16, back to TextBox14.
    ''' </summary>
    Private Sub TextBox15_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox15.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox16.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox14.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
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
    ''' TextBox16 is read by TextBox14_KeyDown as the country filter, but in forward order it is
    ''' reached after that lookup has already run, so a value typed here only affects a later lookup
    ''' made while TextBox15 is empty.
    ''' </summary>
    Private Sub TextBox16_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox16.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox17.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox15.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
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
    ''' Forward from TextBox17 jumps straight to TextBox21, skipping any boxes numbered in between.
    ''' </summary>
    Private Sub TextBox17_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox17.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox21.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox16.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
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
    ''' Starts the second address group: a code in TextBox21 fills TextBox22 through
    ''' glowna.kody_krajow, and TextBox21 also serves as the country filter for TextBox23's lookups.
    ''' </summary>
    Private Sub TextBox21_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox21.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            ' As with the postal lookup, TextBox22 is filled only when it is empty and TextBox21
            ' is not, so existing text survives.
            If Len(TextBox21.Text) > 0 And Len(TextBox22.Text) = 0 Then TextBox22.Text = glowna.kody_krajow(TextBox21.Text)
            TextBox22.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            ' Up returns to TextBox17 only while it is enabled, since a disabled control cannot
            ' take focus; otherwise ComboBox2 receives it.
            If TextBox17.Enabled Then TextBox17.Focus() Else ComboBox2.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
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
    ''' Forward from TextBox22 puts the caret at the start of TextBox23 with nothing selected, so
    ''' typed characters go in front of any existing text instead of replacing it.
    ''' </summary>
    Private Sub TextBox22_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox22.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox23.Focus()
            TextBox23.SelectionStart = 0
            TextBox23.SelectionLength = 0
            e.SuppressKeyPress = True
        End If

        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox21.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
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
    ''' Second code box: same cascade as TextBox14_KeyDown, here filling TextBox24 from TextBox23
    ''' and filtering by TextBox21 instead of TextBox16.
    ''' </summary>
    Private Sub TextBox23_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox23.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            If Len(TextBox23.Text) > 0 And Len(TextBox24.Text) = 0 Then
                TextBox24.Text = glowna.kody_pocztowe(TextBox23.Text)
                Dim kod As String = TextBox23.Text
                With TextBox24
                    If Len(.Text) = 0 Then
                        ' Mirrors the first block of the TextBox14 cascade; the seven queries here
                        ' differ from it only in the column pair and country column used.
                        glowna.sql = "select modb from zt where kodb='" & MySqlHelper.EscapeString(kod) & "' " & IIf(Len(TextBox21.Text) > 0, " and nip_kraj='" & MySqlHelper.EscapeString(TextBox21.Text) & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc_zal1 from zt where kod_zal1='" & MySqlHelper.EscapeString(kod) & "' " & IIf(Len(TextBox21.Text) > 0, " and nip_kraj_zal1='" & MySqlHelper.EscapeString(TextBox21.Text) & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc2_zal1 from zt where kod2_zal1='" & MySqlHelper.EscapeString(kod) & "' " & IIf(Len(TextBox21.Text) > 0, " and nip_kraj2_zal1='" & MySqlHelper.EscapeString(TextBox21.Text) & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc3_zal1 from zt where kod3_zal1='" & MySqlHelper.EscapeString(kod) & "' " & IIf(Len(TextBox21.Text) > 0, " and nip_kraj3_zal1='" & MySqlHelper.EscapeString(TextBox21.Text) & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc_zal2 from zt where kod_zal2='" & MySqlHelper.EscapeString(kod) & "' " & IIf(Len(TextBox21.Text) > 0, " and nip_kraj_zal2='" & MySqlHelper.EscapeString(TextBox21.Text) & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc2_zal2 from zt where kod2_zal2='" & MySqlHelper.EscapeString(kod) & "' " & IIf(Len(TextBox21.Text) > 0, " and nip_kraj2_zal2='" & MySqlHelper.EscapeString(TextBox21.Text) & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc3_zal2 from zt where kod3_zal2='" & MySqlHelper.EscapeString(kod) & "' " & IIf(Len(TextBox21.Text) > 0, " and nip_kraj3_zal2='" & MySqlHelper.EscapeString(TextBox21.Text) & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                End With
            End If
            ' Unlike TextBox15, TextBox24 gets its whole text selected on arrival, so a looked-up
            ' value can be replaced by typing straight over it; with empty text the selection
            ' length is 0.
            TextBox24.Focus()
            TextBox24.SelectionStart = 0
            TextBox24.SelectionLength = Len(TextBox24.Text)
            e.SuppressKeyPress = True
        End If

        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox22.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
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
    ''' Last box handled here: forward goes to TextBox25, back to TextBox23.
    ''' </summary>
    Private Sub TextBox24_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox24.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox25.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox23.Focus()
            e.SuppressKeyPress = True
        End If
        ' Escape follows the same tryb rule as the other boxes, so from any field in the chain the
        ' user ends up back on DataGridView1.
        If e.KeyData = Keys.Escape Then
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

#End Region


End Class
