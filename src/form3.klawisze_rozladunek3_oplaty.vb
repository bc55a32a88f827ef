' Keyboard handlers for a chain of form3 input fields that run from TextBox45 to TextBox58, with
' ComboBox1 and status_box in the chain. In each field, Enter, Tab or Down moves focus forward, Up
' (or Left in ComboBox1) moves it back, and PageDown calls Button1_Click. Escape either removes
' the current DataGridView1 row, when tryb is "dopisanie", or returns focus to the grid and calls
' DataGridView1_SelectionChanged. Several handlers tidy the value before leaving the field: they
' format numbers, default empty or non-numeric entries (except when tryb is "szukanie") and fill
' the next field from glowna lookups. TextBox49 is also filled by a fallback series of queries on
' table zt, run through the shared glowna.sql and glowna.myCommand. The handlers share only the
' tryb field, the grid and those glowna members.
Imports MySql.Data.MySqlClient

Partial Public Class form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that the Handles clauses in this file can bind KeyDown to these
    ''' boxes; TextBox48 and TextBox49 form the postal-code and place pair that the lookup in
    ''' TextBox48_KeyDown fills.
    ''' </summary>
    Friend WithEvents TextBox52 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox56 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox47 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox49 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox48 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' status_box is the stop after TextBox58 when it is enabled; when it is disabled, TextBox58
    ''' submits through Button1_Click instead.
    ''' </summary>
    Friend WithEvents status_box As System.Windows.Forms.TextBox

    ''' <summary>
    ''' First field of this chain; Down, Enter or Tab jumps to TextBox26 and Up goes back to
    ''' TextBox44, both of which lie outside this file.
    ''' </summary>
    Private Sub TextBox45_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox45.KeyDown
        ' KeyData includes modifier keys, so Shift+Tab or Ctrl+Enter do not match here and reach
        ' the control unhandled.
        If e.KeyData = (Keys.Enter) Or e.KeyData = (Keys.Tab) Or e.KeyData = (Keys.Down) Then
            ' Numeric text is kept exactly as typed. Empty or non-numeric text becomes "0",
            ' because IsNumeric("") is False: typing "abc" leaves "0".
            If IsNumeric(TextBox45.Text) Then
            Else
                ' When tryb is "szukanie", the text is left untouched, so a blank or partial value
                ' stays available as typed.
                If Not tryb = "szukanie" Then
                    TextBox45.Text = "0"
                End If

            End If
            TextBox26.Focus()
            e.SuppressKeyPress = True
        End If

        ' PageDown submits from any field in the chain without first running the normalisation
        ' that Enter does, so the current field's value goes to Button1_Click as typed.
        If e.KeyData = (Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Up) Then
            TextBox44.Focus()
            e.SuppressKeyPress = True
        End If

        ' Every handler in this file ends with this same Escape block, so a change to it must be
        ' repeated in each of them.
        If e.KeyData = (Keys.Escape) Then
            If tryb = "dopisanie" Then
                ' In "dopisanie" mode, the row under DataGridView1.CurrentRow is discarded, so the
                ' grid must have a current row at this point.
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                ' Outside "dopisanie", the key is not suppressed, and calling the selection
                ' handler directly reloads the fields from the selected row without waiting for a
                ' selection change.
                DataGridView1_SelectionChanged(sender, e)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Country field; Up goes back to TextBox39, which lies outside this chain.
    ''' </summary>
    Private Sub TextBox46_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox46.KeyDown
        If e.KeyData = (Keys.Enter) Or e.KeyData = (Keys.Tab) Or e.KeyData = (Keys.Down) Then
            ' TextBox47 is filled from glowna.kody_krajow only when it is empty, so a value the
            ' user already typed is never overwritten.
            If Len(TextBox46.Text) > 0 And Len(TextBox47.Text) = 0 Then
                TextBox47.Text = glowna.kody_krajow(TextBox46.Text)
            End If
            TextBox47.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Up) Then
            TextBox39.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Escape) Then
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

    Private Sub TextBox47_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox47.KeyDown
        If e.KeyData = (Keys.Enter) Or e.KeyData = (Keys.Tab) Or e.KeyData = (Keys.Down) Then

            TextBox48.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Up) Then
            TextBox46.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Escape) Then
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
    ''' Postal-code field. On leaving it, TextBox49 is filled first from glowna.kody_pocztowe and
    ''' then, if that gave nothing, from the zt queries below.
    ''' </summary>
    Private Sub TextBox48_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox48.KeyDown
        If e.KeyData = (Keys.Enter) Or e.KeyData = (Keys.Tab) Or e.KeyData = (Keys.Down) Then
            ' Both conditions must hold: an empty code skips every lookup, and a non-empty
            ' TextBox49 is kept as is.
            If Len(TextBox48.Text) > 0 And Len(TextBox49.Text) = 0 Then
                TextBox49.Text = glowna.kody_pocztowe(TextBox48.Text)
                With TextBox49
                    ' The code is concatenated into the SQL text, so it and the TextBox46 value
                    ' are passed through MySqlHelper.EscapeString first; the unescaped TextBox48
                    ' text is used only for the kody_pocztowe call above.
                    Dim kod As String = MySqlHelper.EscapeString(TextBox48.Text)

                    ' A fallback chain: each query below runs only while TextBox49 is still empty,
                    ' so the first step that returns a non-empty value wins. If kody_pocztowe
                    ' already returned text, no query runs. Reordering these blocks changes which
                    ' column is preferred.
                    If Len(.Text) = 0 Then
                        ' Produces, for code 12345 with TextBox46 set to PL: select modb from zt
                        ' where kodb='12345'  and nip_kraj='PL'  limit 1; With TextBox46 empty,
                        ' the country filter is dropped and the code alone is matched. IIf
                        ' evaluates both branches, so EscapeString runs even when the filter is
                        ' not used.
                        glowna.sql = ("select modb from zt where kodb='" & kod & "' " &
                                     IIf(Len(TextBox46.Text) > 0, " and nip_kraj='" & MySqlHelper.EscapeString(TextBox46.Text) & "' ", "") + " limit 1;")
                        glowna.myCommand.CommandText = glowna.sql
                        ' Convert.ToString turns the Nothing from ExecuteScalar when no row
                        ' matches, and a DBNull value, into an empty string, so the Len check on
                        ' the next step lets the chain continue.
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar)
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = ("select miejscowosc_zal1 from zt where kod_zal1='" & kod & "' " &
                                     IIf(Len(TextBox46.Text) > 0, " and nip_kraj_zal1='" & MySqlHelper.EscapeString(TextBox46.Text) & "' ", "") + " limit 1;")
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar)
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = ("select miejscowosc2_zal1 from zt where kod2_zal1='" & kod & "' " &
                                      IIf(Len(TextBox46.Text) > 0, " and nip_kraj2_zal1='" & MySqlHelper.EscapeString(TextBox46.Text) & "' ", "") + " limit 1;")
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar)
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = ("select miejscowosc3_zal1 from zt where kod3_zal1='" & kod & "' " &
                                      IIf(Len(TextBox46.Text) > 0, " and nip_kraj3_zal1='" & MySqlHelper.EscapeString(TextBox46.Text) & "' ", "") + " limit 1;")
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar)
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = ("select miejscowosc_zal2 from zt where kod_zal2='" & kod & "' " &
                                      IIf(Len(TextBox46.Text) > 0, " and nip_kraj_zal2='" & MySqlHelper.EscapeString(TextBox46.Text) & "' ", "") + " limit 1;")
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar)
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = ("select miejscowosc2_zal2 from zt where kod2_zal2='" & kod & "' " &
                                      IIf(Len(TextBox46.Text) > 0, " and nip_kraj2_zal2='" & MySqlHelper.EscapeString(TextBox46.Text) & "' ", "") + " limit 1;")
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar)
                    End If
                    If Len(.Text) = 0 Then
                        glowna.sql = ("select miejscowosc3_zal2 from zt where kod3_zal2='" & kod & "' " &
                                      IIf(Len(TextBox46.Text) > 0, " and nip_kraj3_zal2='" & MySqlHelper.EscapeString(TextBox46.Text) & "' ", "") + " limit 1;")
                        glowna.myCommand.CommandText = glowna.sql
                        .Text = Convert.ToString(glowna.myCommand.ExecuteScalar)
                    End If

                End With
            End If
            ' Focus moves on even when every lookup came back empty, leaving TextBox49 blank for
            ' manual entry.
            TextBox49.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Up) Then
            TextBox47.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Escape) Then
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
    ''' Down goes to TextBox51, skipping TextBox50, which does not appear in this chain.
    ''' </summary>
    Private Sub TextBox49_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox49.KeyDown
        If e.KeyData = (Keys.Enter) Or e.KeyData = (Keys.Tab) Or e.KeyData = (Keys.Down) Then

            TextBox51.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Up) Then
            TextBox48.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Escape) Then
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
    ''' Up here must cope with sections of the form that may be disabled.
    ''' </summary>
    Private Sub TextBox51_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox51.KeyDown
        If e.KeyData = (Keys.Enter) Or e.KeyData = (Keys.Tab) Or e.KeyData = (Keys.Down) Then

            TextBox52.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If

        ' The first enabled box among TextBox49, TextBox39 and TextBox29 gets focus. If none is
        ' enabled, the key is not suppressed and focus stays put.
        If e.KeyData = (Keys.Up) Then
            If TextBox49.Enabled Then
                TextBox49.Focus()
                e.SuppressKeyPress = True
                Exit Sub
            End If
            If TextBox39.Enabled Then
                TextBox39.Focus()
                e.SuppressKeyPress = True
                Exit Sub
            End If
            If TextBox29.Enabled Then
                TextBox29.Focus()
                e.SuppressKeyPress = True
                Exit Sub
            End If
        End If

        If e.KeyData = (Keys.Escape) Then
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
    ''' Plain pass-through field between TextBox51 and the amount field TextBox53.
    ''' </summary>
    Private Sub TextBox52_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox52.KeyDown
        If e.KeyData = (Keys.Enter) Or e.KeyData = (Keys.Tab) Or e.KeyData = (Keys.Down) Then

            TextBox53.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Up) Then
            TextBox51.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Escape) Then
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
    ''' Amount field formatted to two decimals on leaving.
    ''' </summary>
    Private Sub TextBox53_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox53.KeyDown
        If e.KeyData = (Keys.Enter) Or e.KeyData = (Keys.Tab) Or e.KeyData = (Keys.Down) Then
            ' Conversion and formatting follow the current culture: "12.5" becomes "12.50" where
            ' the dot is the decimal separator. Unlike the neighbouring fields, non-numeric text
            ' is left as typed rather than reset to "0".
            If IsNumeric(TextBox53.Text) Then TextBox53.Text = Format(Convert.ToDouble(TextBox53.Text), "0.00")
            TextBox54.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Up) Then
            TextBox52.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Escape) Then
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
    ''' Whole-number field; TextBox55 below applies the same rule.
    ''' </summary>
    Private Sub TextBox54_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox54.KeyDown
        If e.KeyData = (Keys.Enter) Or e.KeyData = (Keys.Tab) Or e.KeyData = (Keys.Down) Then
            If IsNumeric(TextBox54.Text) Then
                ' The "0" format rounds to an integer, so "3.6" becomes "4".
                TextBox54.Text = Format(Convert.ToDouble(TextBox54.Text), "0")
            Else
                ' Non-numeric or empty text becomes "0", unless tryb is "szukanie".
                If Not tryb = "szukanie" Then TextBox54.Text = "0"
            End If
            TextBox55.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Up) Then
            TextBox53.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Escape) Then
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
    ''' Same whole-number rounding and "0" default as TextBox54, then on to the currency field
    ''' TextBox56.
    ''' </summary>
    Private Sub TextBox55_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox55.KeyDown
        If e.KeyData = (Keys.Enter) Or e.KeyData = (Keys.Tab) Or e.KeyData = (Keys.Down) Then
            If IsNumeric(TextBox55.Text) Then
                TextBox55.Text = Format(Convert.ToDouble(TextBox55.Text), "0")
            Else
                If Not tryb = "szukanie" Then TextBox55.Text = "0"
            End If
            TextBox56.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Up) Then
            TextBox54.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Escape) Then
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
    ''' Currency field, defaulted on leaving when it is empty.
    ''' </summary>
    Private Sub TextBox56_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox56.KeyDown
        If e.KeyData = (Keys.Enter) Or e.KeyData = (Keys.Tab) Or e.KeyData = (Keys.Down) Then
            ' A value the user typed is kept, and in "szukanie" mode an empty field stays empty.
            If TextBox56.Text = "" And Not tryb = "szukanie" Then
                ' "PL" is chosen only when both TextBox21 and TextBox26 hold exactly "PL"; any
                ' other pair, including empty ones, gives "EUR".
                If TextBox21.Text = "PL" And TextBox26.Text = "PL" Then
                    TextBox56.Text = "PL"
                Else
                    TextBox56.Text = "EUR"
                End If
            End If

            ComboBox1.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Up) Then
            TextBox55.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Escape) Then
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
    ''' ComboBox1 uses Left and Right for navigation, leaving Up and Down to change the selected
    ''' item as a ComboBox normally does.
    ''' </summary>
    Private Sub ComboBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox1.KeyDown
        If e.KeyData = (Keys.Enter) Or e.KeyData = (Keys.Tab) Or e.KeyData = (Keys.Right) Then

            TextBox57.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If

        ' Left goes back to TextBox56, mirroring Up in the text boxes.
        If e.KeyData = (Keys.Left) Then
            TextBox56.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Escape) Then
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
    ''' Up returns to ComboBox1; the digit filtering for this box is in TextBox57_KeyUp.
    ''' </summary>
    Private Sub TextBox57_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox57.KeyDown
        If e.KeyData = (Keys.Enter) Or e.KeyData = (Keys.Tab) Or e.KeyData = (Keys.Down) Then
            TextBox58.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Up) Then
            ComboBox1.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Escape) Then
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
    ''' Last field of the chain.
    ''' </summary>
    Private Sub TextBox58_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox58.KeyDown
        If e.KeyData = (Keys.Enter) Or e.KeyData = (Keys.Tab) Or e.KeyData = (Keys.Down) Then
            ' Enter on the last field either moves on to status_box or, when that box is disabled,
            ' submits exactly as PageDown does.
            If status_box.Enabled Then
                status_box.Focus()
            Else
                Button1_Click(sender, e)
            End If

            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.PageDown) Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Up) Then
            TextBox57.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = (Keys.Escape) Then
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
    ''' Keeps only the leading run of digits after each key release, dropping the first non-digit
    ''' and everything after it, later digits included: "12x4" becomes "12", "1a23" becomes "1" and
    ''' "x5" becomes "".
    ''' </summary>
    Private Sub TextBox57_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox57.KeyUp
        With TextBox57
            ' The loop bound is taken once, from the starting length. After a cut, later positions
            ' read past the end, where Mid returns "", which is not numeric; they then reassign a
            ' prefix at least as long as the text, which leaves it unchanged.
            For a As Integer = 1 To Len(.Text)
                If IsNumeric(Mid(.Text, a, 1)) Then
                ElseIf a = 1 Then
                    .Text = ""
                Else
                    ' Truncating at a - 1 keeps characters 1 to a - 1. The caret is then put at
                    ' the end, because setting Text otherwise resets it to the start.
                    .Text = Mid(.Text, 1, a - 1)
                    .SelectionStart = .Text.Length
                End If
            Next
        End With

    End Sub

End Class
