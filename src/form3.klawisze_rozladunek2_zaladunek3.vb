' Keyboard navigation and autofill for two columns of address fields on the form. Enter, Tab and
' Down move focus forward, Up moves back, PageDown runs Button1_Click, and Escape either drops the
' grid row being added or returns to the grid. One chain runs TextBox35, 41, 42, 43, 44, 45 and
' the other runs TextBox36, 37, 38, 39, then 46 or 51. Leaving a country box fills the box after
' it through glowna.kody_krajow. Leaving a postal-code box fills the city through
' glowna.kody_pocztowe, then falls back to queries on table zt. All handlers share the mode string
' tryb and glowna's sql and myCommand.
Imports MySql.Data.MySqlClient

Partial Public Class form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents is required for these boxes to appear in the Handles clauses of the handlers
    ''' below.
    ''' </summary>
    Friend WithEvents TextBox41 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox44 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox42 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox43 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox46 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox39 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox38 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Validates the numeric field, then passes focus on to the second chain's country box, or to
    ''' TextBox26 when that box is disabled.
    ''' </summary>
    Private Sub TextBox35_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox35.KeyDown
        ' KeyData holds the key together with its modifiers, so only the bare keys match here.
        ' Shift+Tab, for example, gives Keys.Tab Or Keys.Shift and falls through unhandled.
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            ' IsNumeric("") and IsNumeric("abc") are False, so either value becomes "0", while "
            ' 12 " passes unchanged. In "szukanie" mode the typed text is kept as it is, whatever
            ' it holds.
            If Not IsNumeric(TextBox35.Text) Then
                If Not tryb = "szukanie" Then
                    TextBox35.Text = "0"
                End If
            End If
            ' Whether TextBox41 is enabled decides the next stop, so disabling that box makes the
            ' cursor skip the whole second address block.
            If TextBox41.Enabled = True Then
                TextBox41.Focus()
            Else
                TextBox26.Focus()
            End If
            ' Suppressing the key press stops the text box from also handling the key after focus
            ' has already moved.
            e.SuppressKeyPress = True
        End If
        ' This is a separate If from the one above, but the keys do not overlap, so at most one of
        ' the two branches acts on a given key.
        If e.KeyData = Keys.PageDown Then
            ' The KeyEventArgs is passed on as Button1_Click's EventArgs, so that handler gets the
            ' key event rather than a click event.
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.Up Then
            TextBox34.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.Escape Then
            ' In "dopisanie" mode Escape discards the grid row under edit. This needs
            ' DataGridView1.CurrentRow to be set, otherwise reading .Index throws.
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows.Item(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                ' In any other mode the grid's selection handler is called directly with this key
                ' event's sender and args, so it runs even when the selection has not changed.
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Country box of the first chain; Up goes back to TextBox29 and forward always leads to
    ''' TextBox37.
    ''' </summary>
    Private Sub TextBox36_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox36.KeyDown
        If e.KeyData = Keys.Return Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            ' The neighbour is filled only when it is empty, so a value the user typed is never
            ' overwritten. VB's And evaluates both Len calls, which is harmless here.
            If (Len(TextBox36.Text) > 0) And (Len(TextBox37.Text) = 0) Then
                TextBox37.Text = glowna.kody_krajow(TextBox36.Text)
            End If
            TextBox37.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.Up Then
            TextBox29.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows.Item(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Plain pass-through between TextBox36 and TextBox38, with the same PageDown and Escape
    ''' handling as the other boxes.
    ''' </summary>
    Private Sub TextBox37_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox37.KeyDown
        If e.KeyData = Keys.Return Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox38.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.Up Then
            TextBox36.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows.Item(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Postal-code box of the first chain; on leaving, it tries to fill the city box TextBox39 from
    ''' the code and the country in TextBox36.
    ''' </summary>
    Private Sub TextBox38_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox38.KeyDown
        If e.KeyData = Keys.Return Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            ' Nothing is looked up unless a code was typed and the city is still empty, so an
            ' existing city always survives.
            If (Len(TextBox38.Text) > 0) And (Len(TextBox39.Text) = 0) Then
                TextBox39.Text = glowna.kody_pocztowe(TextBox38.Text)
                ' Code and country are escaped with MySqlHelper.EscapeString because they are
                ' placed inside quoted literals in the SQL strings below.
                Dim kod As String = MySqlHelper.EscapeString(TextBox38.Text)
                Dim miasto2 As TextBox = TextBox39
                Dim kraj As String = MySqlHelper.EscapeString(TextBox36.Text)
                If Len(miasto2.Text) = 0 Then
                    ' With code 12-345 and an empty country this becomes "select modb from zt
                    ' where kodb='12-345'  limit 1;"; with a country set, an "and nip_kraj="
                    ' condition is added. The test uses the raw box length, but the query uses the
                    ' escaped value.
                    glowna.sql = "select modb from zt where kodb='" & kod & "' " & IIf(Len(TextBox36.Text) > 0, " and nip_kraj='" & kraj & "' ", "") & " limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    ' ExecuteScalar gives Nothing when no row matches and DBNull for a NULL
                    ' column, and Convert.ToString turns both into "", so the next fallback still
                    ' runs.
                    miasto2.Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                End If
                ' The fallbacks are tried in a fixed order: kody_pocztowe first, then the modb and
                ' kodb columns, then the three zal1 code and city pairs, then the three zal2
                ' pairs. The first non-empty result wins and stops the rest.
                If Len(miasto2.Text) = 0 Then
                    glowna.sql = "select miejscowosc_zal1 from zt where kod_zal1='" & kod & "' " & IIf(Len(TextBox36.Text) > 0, " and nip_kraj_zal1='" & kraj & "' ", "") & " limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    miasto2.Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                End If
                If Len(miasto2.Text) = 0 Then
                    glowna.sql = "select miejscowosc2_zal1 from zt where kod2_zal1='" & kod & "' " & IIf(Len(TextBox36.Text) > 0, " and nip_kraj2_zal1='" & kraj & "' ", "") & " limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    miasto2.Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                End If
                If Len(miasto2.Text) = 0 Then
                    glowna.sql = "select miejscowosc3_zal1 from zt where kod3_zal1='" & kod & "' " & IIf(Len(TextBox36.Text) > 0, " and nip_kraj3_zal1='" & kraj & "' ", "") & " limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    miasto2.Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                End If
                If Len(miasto2.Text) = 0 Then
                    glowna.sql = "select miejscowosc_zal2 from zt where kod_zal2='" & kod & "' " & IIf(Len(TextBox36.Text) > 0, " and nip_kraj_zal2='" & kraj & "' ", "") & " limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    miasto2.Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                End If
                If Len(miasto2.Text) = 0 Then
                    glowna.sql = "select miejscowosc2_zal2 from zt where kod2_zal2='" & kod & "' " & IIf(Len(TextBox36.Text) > 0, " and nip_kraj2_zal2='" & kraj & "' ", "") & " limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    miasto2.Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                End If
                If Len(miasto2.Text) = 0 Then
                    glowna.sql = "select miejscowosc3_zal2 from zt where kod3_zal2='" & kod & "' " & IIf(Len(TextBox36.Text) > 0, " and nip_kraj3_zal2='" & kraj & "' ", "") & " limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    miasto2.Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                End If
            End If
            ' Selecting the whole city text means the next keystroke replaces an autofilled value
            ' instead of appending to it.
            TextBox39.Focus()
            TextBox39.SelectionStart = 0
            TextBox39.SelectionLength = Len(TextBox39.Text)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.Up Then
            TextBox37.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows.Item(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub


    ''' <summary>
    ''' City box of the first chain; it continues to TextBox46 when that box is enabled, otherwise
    ''' to TextBox51.
    ''' </summary>
    Private Sub TextBox39_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox39.KeyDown
        If e.KeyData = Keys.Return Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            If TextBox46.Enabled = True Then
                TextBox46.Focus()
            Else
                TextBox51.Focus()
            End If
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.Up Then
            TextBox38.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows.Item(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Country box of the second chain, reached from TextBox35. It fills TextBox42 the same way
    ''' TextBox36 fills TextBox37.
    ''' </summary>
    Private Sub TextBox41_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox41.KeyDown
        If e.KeyData = Keys.Return Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            If (Len(TextBox41.Text) > 0) And (Len(TextBox42.Text) = 0) Then
                TextBox42.Text = glowna.kody_krajow(TextBox41.Text)
            End If

            TextBox42.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.Up Then
            TextBox35.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows.Item(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Pass-through between the country box TextBox41 and the postal-code box TextBox43.
    ''' </summary>
    Private Sub TextBox42_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox42.KeyDown
        If e.KeyData = Keys.Return Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox43.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.Up Then
            TextBox41.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows.Item(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same lookup chain as TextBox38_KeyDown, with TextBox43 as the code, TextBox41 as the country
    ''' and TextBox44 as the city being filled.
    ''' </summary>
    Private Sub TextBox43_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox43.KeyDown
        If e.KeyData = Keys.Return Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            If (Len(TextBox43.Text) > 0) And (Len(TextBox44.Text) = 0) Then
                TextBox44.Text = glowna.kody_pocztowe(TextBox43.Text)
                Dim kod As String = MySqlHelper.EscapeString(TextBox43.Text)
                Dim miasto2 As TextBox = TextBox44
                Dim kraj As String = MySqlHelper.EscapeString(TextBox41.Text)
                If Len(miasto2.Text) = 0 Then
                    ' The country condition is added only when TextBox41 is non-empty. Otherwise
                    ' the first row with a matching code in any country supplies the city.
                    glowna.sql = "select modb from zt where kodb='" & kod & "' " & IIf(Len(TextBox41.Text) > 0, " and nip_kraj='" & kraj & "' ", "") & " limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    miasto2.Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                End If
                If Len(miasto2.Text) = 0 Then
                    glowna.sql = "select miejscowosc_zal1 from zt where kod_zal1='" & kod & "' " & IIf(Len(TextBox41.Text) > 0, " and nip_kraj_zal1='" & kraj & "' ", "") & " limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    miasto2.Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                End If
                If Len(miasto2.Text) = 0 Then
                    glowna.sql = "select miejscowosc2_zal1 from zt where kod2_zal1='" & kod & "' " & IIf(Len(TextBox41.Text) > 0, " and nip_kraj2_zal1='" & kraj & "' ", "") & " limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    miasto2.Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                End If
                If Len(miasto2.Text) = 0 Then
                    glowna.sql = "select miejscowosc3_zal1 from zt where kod3_zal1='" & kod & "' " & IIf(Len(TextBox41.Text) > 0, " and nip_kraj3_zal1='" & kraj & "' ", "") & " limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    miasto2.Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                End If
                If Len(miasto2.Text) = 0 Then
                    glowna.sql = "select miejscowosc_zal2 from zt where kod_zal2='" & kod & "' " & IIf(Len(TextBox41.Text) > 0, " and nip_kraj_zal2='" & kraj & "' ", "") & " limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    miasto2.Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                End If
                If Len(miasto2.Text) = 0 Then
                    glowna.sql = "select miejscowosc2_zal2 from zt where kod2_zal2='" & kod & "' " & IIf(Len(TextBox41.Text) > 0, " and nip_kraj2_zal2='" & kraj & "' ", "") & " limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    miasto2.Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                End If
                If Len(miasto2.Text) = 0 Then
                    glowna.sql = "select miejscowosc3_zal2 from zt where kod3_zal2='" & kod & "' " & IIf(Len(TextBox41.Text) > 0, " and nip_kraj3_zal2='" & kraj & "' ", "") & " limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    miasto2.Text = Convert.ToString(glowna.myCommand.ExecuteScalar())
                End If
            End If
            ' Unlike TextBox39, the city text is not selected here, so typing after focus arrives
            ' adds to whatever the lookups filled in.
            TextBox44.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.Up Then
            TextBox42.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows.Item(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Last box of the second chain; forward goes to TextBox45 and Up returns to TextBox43.
    ''' </summary>
    Private Sub TextBox44_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox44.KeyDown
        If e.KeyData = Keys.Return Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            TextBox45.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.Up Then
            TextBox43.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows.Item(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
End Class
