' Keyboard navigation for two parallel groups of address boxes on the form: TextBox26–29 and
' TextBox31–34, plus TextBox25 before them. Enter, Tab or Down moves forward, Up moves back,
' PageDown runs Button1_Click, and Escape leaves the editor for DataGridView1. On the way forward,
' a country box fills its neighbour through glowna.kody_krajow. A postal-code box fills its place
' box through glowna.kody_pocztowe, then falls back to a chain of scalar queries on table zt. The
' queries use the shared glowna.sql and glowna.myCommand. Escape depends on the form's tryb field:
' in "dopisanie" it drops the current grid row; otherwise it re-runs the grid's selection handler.
Imports MySql.Data.MySqlClient

Partial Public Class form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents is what lets the Handles clauses below attach these KeyDown handlers to the
    ''' boxes.
    ''' </summary>
    Friend WithEvents TextBox28 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox51 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox36 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Comparing KeyData, not KeyCode, means modifier combinations fall through. Shift+Tab is
    ''' Keys.Tab Or Keys.Shift, which differs from Keys.Tab, so it is not handled here.
    ''' </summary>
    Private Sub TextBox25_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox25.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            ' IsNumeric("") is False, so an empty box counts as non-numeric. Outside "szukanie"
            ' mode, both "" and "abc" become "0". In "szukanie" mode the text is left exactly as
            ' typed.
            If IsNumeric(TextBox25.Text) Then
            Else
                If tryb <> "szukanie" Then TextBox25.Text = "0"
            End If
            ' The next stop depends on which group is enabled. If TextBox31 accepts input, focus
            ' jumps into the second group; otherwise it goes to TextBox26 in the first.
            If TextBox31.Enabled Then
                TextBox31.Focus()
            Else
                TextBox26.Focus()
            End If
            ' Suppressing the key stops the text box from also processing the Enter or arrow press
            ' after focus has moved.
            e.SuppressKeyPress = True
        End If
        ' KeyEventArgs derives from EventArgs, so the key event can be passed straight into the
        ' button's click handler.
        If e.KeyData = Keys.PageDown Then Button1_Click(sender, e) : e.SuppressKeyPress = True
        If e.KeyData = Keys.Up Then TextBox24.Focus() : e.SuppressKeyPress = True
        ' Escape behaves the same way in every handler of this file. In "dopisanie" mode it
        ' discards the grid row being added. In any other mode it returns to the grid and reloads
        ' the editor from the selected row.
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                ' This requires DataGridView1 to have a current row. Rows(CurrentRow.Index) is
                ' that same row, so the row under the cursor is the one removed.
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else : DataGridView1.Focus()
                ' Calling the selection handler by hand re-populates the fields from the
                ' still-selected row, discarding unsaved edits. It receives the key event's sender
                ' and args rather than the grid's.
                Call DataGridView1_SelectionChanged(sender, e)
            End If

        End If
    End Sub
    ''' <summary>
    ''' First country box of the first group. Moving forward fills TextBox27 from the country value,
    ''' but only when TextBox27 is still empty, so a value typed by hand is never overwritten.
    ''' </summary>
    Private Sub TextBox26_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox26.KeyDown

        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            If Len(TextBox26.Text) > 0 And Len(TextBox27.Text) = 0 Then TextBox27.Text = glowna.kody_krajow(TextBox26.Text)
            TextBox27.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then Button1_Click(sender, e) : e.SuppressKeyPress = True
        ' Up goes to the first enabled box among TextBox45, TextBox35 and TextBox25, in that
        ' order. If none is enabled, focus stays here and the key is not suppressed. Exit Sub only
        ' skips the Escape check below, which cannot match an Up press anyway.
        If e.KeyData = Keys.Up Then
            If TextBox45.Enabled Then
                TextBox45.Focus() : e.SuppressKeyPress = True : Exit Sub
            ElseIf TextBox35.Enabled Then
                TextBox35.Focus() : e.SuppressKeyPress = True : Exit Sub
            ElseIf TextBox25.Enabled Then
                TextBox25.Focus() : e.SuppressKeyPress = True : Exit Sub
            End If

        End If
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else : DataGridView1.Focus()
                Call DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Pure navigation: forward to the postal code TextBox28, back to the country TextBox26.
    ''' </summary>
    Private Sub TextBox27_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox27.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox28.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then Button1_Click(sender, e) : e.SuppressKeyPress = True
        If e.KeyData = Keys.Up Then TextBox26.Focus() : e.SuppressKeyPress = True
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else : DataGridView1.Focus()
                Call DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Postal code box of the first group. TextBox26 is the country that narrows the place-name
    ''' lookups filling TextBox29.
    ''' </summary>
    Private Sub TextBox28_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox28.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            ' The whole lookup runs only when a code was typed and the place box is empty.
            ' Re-entering a code over an existing place name leaves that name alone.
            If Len(TextBox28.Text) > 0 And Len(TextBox29.Text) = 0 Then
                TextBox29.Text = glowna.kody_pocztowe(TextBox28.Text)
                ' EscapeString escapes quote and backslash characters, so both values can be
                ' concatenated inside single-quoted SQL literals below.
                Dim k As String = MySqlHelper.EscapeString(TextBox28.Text)
                Dim kraj As String = MySqlHelper.EscapeString(TextBox26.Text)
                ' Each step runs only while the box is still empty, so the first non-empty answer
                ' wins. The order is: the kody_pocztowe helper, then column pair modb/kodb, then
                ' the three _zal1 code/place slots, then the three _zal2 slots. For example, if
                ' the helper and the first two queries return nothing but kod2_zal1 matches, the
                ' third query fills the box and the remaining four are skipped.
                With TextBox29
                    If Len(.Text) = 0 Then
                        ' The country condition is added only when TextBox26 has text, and each
                        ' slot filters on its own country column (nip_kraj, nip_kraj_zal1, and so
                        ' on). With an empty country, any row with a matching code qualifies.
                        ' "limit 1" makes the result whichever matching row the server returns
                        ' first.
                        glowna.sql = "select modb from zt where kodb='" & k & "' " & IIf(Len(TextBox26.Text) > 0, " and nip_kraj='" & kraj & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        ' ExecuteScalar yields Nothing when no row matches and DBNull for a NULL
                        ' column. Convert.ToString turns both into an empty string, which keeps
                        ' the next If Len(.Text) = 0 step going.
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc_zal1 from zt where kod_zal1='" & k & "' " & IIf(Len(TextBox26.Text) > 0, " and nip_kraj_zal1='" & kraj & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc2_zal1 from zt where kod2_zal1='" & k & "' " & IIf(Len(TextBox26.Text) > 0, " and nip_kraj2_zal1='" & kraj & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc3_zal1 from zt where kod3_zal1='" & k & "' " & IIf(Len(TextBox26.Text) > 0, " and nip_kraj3_zal1='" & kraj & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc_zal2 from zt where kod_zal2='" & k & "' " & IIf(Len(TextBox26.Text) > 0, " and nip_kraj_zal2='" & kraj & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc2_zal2 from zt where kod2_zal2='" & k & "' " & IIf(Len(TextBox26.Text) > 0, " and nip_kraj2_zal2='" & kraj & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc3_zal2 from zt where kod3_zal2='" & k & "' " & IIf(Len(TextBox26.Text) > 0, " and nip_kraj3_zal2='" & kraj & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                End With
            End If
            ' Focus moves to the place box whether or not any lookup ran or found something.
            TextBox29.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then Button1_Click(sender, e) : e.SuppressKeyPress = True
        If e.KeyData = Keys.Up Then TextBox27.Focus() : e.SuppressKeyPress = True
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else : DataGridView1.Focus()
                Call DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The place box is the last of the first group. Forward goes to TextBox36 when it is enabled,
    ''' otherwise to TextBox51.
    ''' </summary>
    Private Sub TextBox29_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox29.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            If TextBox36.Enabled Then TextBox36.Focus() Else TextBox51.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then Button1_Click(sender, e) : e.SuppressKeyPress = True
        If e.KeyData = Keys.Up Then TextBox28.Focus() : e.SuppressKeyPress = True
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else : DataGridView1.Focus()
                Call DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Country box of the second group, reached from TextBox25 when this box is enabled, so Up
    ''' returns there. Like TextBox26, it fills the neighbouring TextBox32 only when that box is
    ''' empty.
    ''' </summary>
    Private Sub TextBox31_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox31.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            If Len(TextBox31.Text) > 0 And Len(TextBox32.Text) = 0 Then TextBox32.Text = glowna.kody_krajow(TextBox31.Text)
            TextBox32.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then Button1_Click(sender, e) : e.SuppressKeyPress = True
        If e.KeyData = Keys.Up Then TextBox25.Focus() : e.SuppressKeyPress = True
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else : DataGridView1.Focus()
                Call DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Pure navigation between the country box TextBox31 and the postal code TextBox33.
    ''' </summary>
    Private Sub TextBox32_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox32.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox33.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then Button1_Click(sender, e) : e.SuppressKeyPress = True
        If e.KeyData = Keys.Up Then TextBox31.Focus() : e.SuppressKeyPress = True
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else : DataGridView1.Focus()
                Call DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same lookup chain as TextBox28, but for the second group. Here TextBox33 holds the code,
    ''' TextBox31 supplies the country filter and TextBox34 receives the place name. Any change to
    ''' the query order or columns has to be made in both handlers to keep the groups consistent.
    ''' </summary>
    Private Sub TextBox33_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox33.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            If Len(TextBox33.Text) > 0 And Len(TextBox34.Text) = 0 Then
                TextBox34.Text = glowna.kody_pocztowe(TextBox33.Text)
                Dim k As String = MySqlHelper.EscapeString(TextBox33.Text)
                Dim kraj As String = MySqlHelper.EscapeString(TextBox31.Text)
                With TextBox34
                    If Len(.Text) = 0 Then
                        ' As in the first group, the nip_kraj condition is included only when the
                        ' country box TextBox31 is non-empty.
                        glowna.sql = "select modb from zt where kodb='" & k & "' " & IIf(Len(TextBox31.Text) > 0, " and nip_kraj='" & kraj & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc_zal1 from zt where kod_zal1='" & k & "' " & IIf(Len(TextBox31.Text) > 0, " and nip_kraj_zal1='" & kraj & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc2_zal1 from zt where kod2_zal1='" & k & "' " & IIf(Len(TextBox31.Text) > 0, " and nip_kraj2_zal1='" & kraj & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc3_zal1 from zt where kod3_zal1='" & k & "' " & IIf(Len(TextBox31.Text) > 0, " and nip_kraj3_zal1='" & kraj & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc_zal2 from zt where kod_zal2='" & k & "' " & IIf(Len(TextBox31.Text) > 0, " and nip_kraj_zal2='" & kraj & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc2_zal2 from zt where kod2_zal2='" & k & "' " & IIf(Len(TextBox31.Text) > 0, " and nip_kraj2_zal2='" & kraj & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = "select miejscowosc3_zal2 from zt where kod3_zal2='" & k & "' " & IIf(Len(TextBox31.Text) > 0, " and nip_kraj3_zal2='" & kraj & "' ", "") & " limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                    End If
                End With
            End If
            ' Unlike the first group, the place text is selected after the jump, so typing
            ' immediately replaces a looked-up name. An empty box gets a selection of length zero.
            TextBox34.Focus()
            TextBox34.SelectionStart = 0
            TextBox34.SelectionLength = Len(TextBox34.Text)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then Button1_Click(sender, e) : e.SuppressKeyPress = True
        If e.KeyData = Keys.Up Then TextBox32.Focus() : e.SuppressKeyPress = True
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else : DataGridView1.Focus()
                Call DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Last box of the second group. Forward leads to TextBox35, which is also one of the Up
    ''' targets of TextBox26.
    ''' </summary>
    Private Sub TextBox34_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox34.KeyDown

        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox35.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then Button1_Click(sender, e) : e.SuppressKeyPress = True
        If e.KeyData = Keys.Up Then TextBox33.Focus() : e.SuppressKeyPress = True
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else : DataGridView1.Focus()
                Call DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub

End Class
