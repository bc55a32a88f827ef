' Shows the rows of the zt table in DataGridView1, lets the user switch the "X" mark on a row and
' write it back, suggests matching values in two combo boxes as the user types, and turns groups
' of text boxes on and off. All database work goes through the shared glowna.sql, glowna.myCommand
' and glowna.myReader, so each method sets CommandText, clears and refills Parameters, and closes
' the reader before the next query runs on that command. Yes/no questions go through _oknotn_,
' whose taknie field is read after ShowDialog returns; plain messages go through _okno_. In the
' grid, column 0 holds a dd.MM.yyyy date string that glowna.txt_to_date turns back into a date,
' column 5 holds the X mark and the Numer column holds nrd.
Partial Public Class form3
    Inherits System.Windows.Forms.Form

    Friend WithEvents Data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Numer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Lets through only the digits 0-9 (character codes 48-57) and Backspace (code 8); any other
    ''' key, such as a letter or a minus sign, is marked handled so it never reaches the box. Text
    ''' pasted into the box does not raise KeyPress, so this filter does not check it.
    ''' </summary>
    Private Sub TextBox25_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox25.KeyPress
        If Not Asc(e.KeyChar) = 8 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same digit-and-Backspace filter as TextBox25.
    ''' </summary>
    Private Sub TextBox35_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox35.KeyPress
        If Not Asc(e.KeyChar) = 8 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same digit-and-Backspace filter as TextBox25.
    ''' </summary>
    Private Sub TextBox45_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox45.KeyPress

        If Not Asc(e.KeyChar) = 8 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles the X mark in cell 5 of the current row after a yes/no prompt: a row marked "X" is
    ''' offered for cancelling and cleared on yes, and any other row is marked "X" on yes. The
    ''' UPDATE below runs whatever the answer, so on "no" it writes back the unchanged value.
    ''' </summary>
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ' With no current row, for example on an empty grid, the method stops before any Cells
        ' lookup.
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(5).Value = "X" Then
            ' _oknotn_ is set up through tn and Label1 and reports the answer in taknie; only "T"
            ' changes the cell.
            _oknotn_.tn = "N"
            _oknotn_.Label1.Text = "Czy chcesz anulować?"
            _oknotn_.ShowDialog()
            If _oknotn_.taknie = "T" Then
                DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(5).Value = ""
            End If
        Else
            _oknotn_.tn = "N"
            _oknotn_.Label1.Text = "Czy chcesz zamknąć zlecenie?"
            _oknotn_.ShowDialog()
            If _oknotn_.taknie = "T" Then
                DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(5).Value = "X"
            End If
        End If
        ' The row is matched by nrd taken from TextBox2 and by the date in grid column 0; LIMIT 1
        ' means at most one row of zt is changed.
        glowna.sql = "update zt " & _
        "set x=@x " + _
        "where rd='zt' and nrd=@nrd and data=@data limit 1; "
        glowna.myCommand.CommandText = glowna.sql
        glowna.myCommand.Parameters.Clear()
        ' Convert.ToString turns an empty (Nothing) cell into "", so @x is written as either "" or
        ' "X".
        glowna.myCommand.Parameters.AddWithValue("@x", Convert.ToString(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(5).Value))
        glowna.myCommand.Parameters.AddWithValue("@nrd", TextBox2.Text)
        glowna.myCommand.Parameters.AddWithValue("@data", glowna.txt_to_date(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value))
        ' ExecuteScalar only runs the statement here; its result is ignored.
        glowna.myCommand.ExecuteScalar()
        glowna.myCommand.Parameters.Clear()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        edycja_firmy.ShowDialog()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        connect.ShowDialog()
    End Sub

    ''' <summary>
    ''' Rebuilds the suggestion list on every key release except Down, Up, Enter, Escape and
    ''' Keys.Next (PageDown), so moving through the open list does not start a new query.
    ''' </summary>
    Private Sub ComboBox2_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox2.KeyUp
        If e.KeyData = Keys.Down Or e.KeyData = Keys.Up Or e.KeyData = Keys.Enter Or e.KeyData = Keys.Escape Or e.KeyData = Keys.Next Then
            Exit Sub
        End If
        ' The typed text is saved before the list is rebuilt and put back afterwards, with the
        ' caret at its end so typing can continue.
        Dim ta As String = ""
        ' Len returns 0 for an empty box, which If treats as False.
        If Len(ComboBox2.Text) Then
            ta = ComboBox2.Text
        End If
        sprawdz_nodb()
        If ComboBox2.Items.Count > 0 Then
            ComboBox2.DroppedDown = True
        Else
            ' With no matches an empty item is added so the list is not left empty; any error from
            ' closing the drop-down is ignored.
            ComboBox2.Items.Add("")
            Try
                ComboBox2.DroppedDown = False
            Catch
            End Try
        End If
        If Len(ta) > 0 Then
            ComboBox2.Text = ta
            ComboBox2.SelectionStart = Len(ComboBox2.Text)
        End If
    End Sub

    ''' <summary>
    ''' Same key handling as ComboBox2_KeyUp, but it fills the list from sprawdz_nazwiska.
    ''' </summary>
    Private Sub ComboBox3_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox3.KeyUp
        If e.KeyData = Keys.Down Or e.KeyData = Keys.Up Or e.KeyData = Keys.Enter Or e.KeyData = Keys.Escape Or e.KeyData = Keys.Next Then
            Exit Sub
        End If
        Dim ta As String = ""
        If Len(ComboBox3.Text) Then
            ta = ComboBox3.Text
        End If
        sprawdz_nazwiska()
        If ComboBox3.Items.Count > 0 Then
            ComboBox3.DroppedDown = True
        Else
            ComboBox3.Items.Add("")
            Try
                ComboBox3.DroppedDown = False
            Catch
            End Try
        End If
        If Len(ta) > 0 Then
            ComboBox3.Text = ta
            ComboBox3.SelectionStart = Len(ComboBox3.Text)
        End If
    End Sub

    ''' <summary>
    ''' Refills ComboBox2 with at most 10 nodb values from zo, sorted, that contain the typed text
    ''' anywhere. For example, "AB" matches "XABY". An empty box leaves the list cleared and runs no
    ''' query. Any % or _ the user types also acts as a LIKE wildcard.
    ''' </summary>
    Public Function sprawdz_nodb()
        ComboBox2.Items.Clear()
        If Len(ComboBox2.Text) > 0 Then
            Dim i As Integer
            i = 0
            glowna.sql = "select nodb from zo where nodb like @nodb order by nodb limit 10;"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.Parameters.Clear()
            glowna.myCommand.Parameters.AddWithValue("@nodb", "%" & ComboBox2.Text & "%")
            glowna.myReader = glowna.myCommand.ExecuteReader()
            While glowna.myReader.Read()
                ComboBox2.Items.Add(Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb"))))
                i = i + 1
            End While
            glowna.myReader.Close()
            glowna.myCommand.Parameters.Clear()
        End If
    End Function

    ''' <summary>
    ''' Refills ComboBox3 with at most 10 nazwisko values from flota that begin with the typed text,
    ''' because only a trailing % is added. For example, "KOW" matches "KOWAL" but not "NOWKOW".
    ''' </summary>
    Public Function sprawdz_nazwiska()
        ComboBox3.Items.Clear()
        If Len(ComboBox3.Text) > 0 Then
            Dim i As Integer
            i = 0
            glowna.sql = "select nazwisko from flota where nazwisko like @nazwisko order by nazwisko limit 10;"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.Parameters.Clear()
            glowna.myCommand.Parameters.AddWithValue("@nazwisko", ComboBox3.Text & "%")
            glowna.myReader = glowna.myCommand.ExecuteReader()
            While glowna.myReader.Read()
                ComboBox3.Items.Add(Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nazwisko"))))
                i = i + 1
            End While
            glowna.myReader.Close()
            glowna.myCommand.Parameters.Clear()
        End If
    End Function

    ''' <summary>
    ''' Forces the text to upper case while typing. The caret position is saved first because
    ''' assigning Text moves the caret; any repeat call caused by that assignment finds the text
    ''' already upper case.
    ''' </summary>
    Private Sub ComboBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.TextChanged
        Dim cp As Integer = ComboBox2.SelectionStart
        ComboBox2.Text = ComboBox2.Text.ToUpper()
        ComboBox2.SelectionStart = cp
    End Sub

    ''' <summary>
    ''' Same upper-casing and caret restore as ComboBox2_TextChanged.
    ''' </summary>
    Private Sub ComboBox3_TextChanged(sender As Object, e As EventArgs) Handles ComboBox3.TextChanged
        Dim cp As Integer = ComboBox3.SelectionStart
        ComboBox3.Text = ComboBox3.Text.ToUpper()
        ComboBox3.SelectionStart = cp
    End Sub

    ''' <summary>
    ''' Switches to search mode: czysc and wlacz run first, then tryb becomes "szukanie" and every
    ''' checkbox-controlled group, TextBox11-17 and status_box are enabled, whatever the checkboxes
    ''' show. Focus then goes to TextBox3.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        czysc()
        wlacz()
        tryb = "szukanie"
        TextBox11.Enabled = True
        TextBox12.Enabled = True
        TextBox13.Enabled = True
        TextBox14.Enabled = True
        TextBox15.Enabled = True
        TextBox16.Enabled = True
        TextBox17.Enabled = True

        TextBox31.Enabled = True
        TextBox32.Enabled = True
        TextBox33.Enabled = True
        TextBox34.Enabled = True
        TextBox35.Enabled = True

        TextBox36.Enabled = True
        TextBox37.Enabled = True
        TextBox38.Enabled = True
        TextBox39.Enabled = True

        TextBox41.Enabled = True
        TextBox42.Enabled = True
        TextBox43.Enabled = True
        TextBox44.Enabled = True
        TextBox45.Enabled = True

        TextBox46.Enabled = True
        TextBox47.Enabled = True
        TextBox48.Enabled = True
        TextBox49.Enabled = True

        status_box.Enabled = True
        TextBox3.Select()
    End Sub

    ''' <summary>
    ''' Each checkbox enables or disables one group of boxes: CheckBox1 controls 31-35, CheckBox2
    ''' controls 41-45, CheckBox3 controls 36-39 and CheckBox4 controls 46-49.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            TextBox31.Enabled = True
            TextBox32.Enabled = True
            TextBox33.Enabled = True
            TextBox34.Enabled = True
            TextBox35.Enabled = True
        Else
            TextBox31.Enabled = False
            TextBox32.Enabled = False
            TextBox33.Enabled = False
            TextBox34.Enabled = False
            TextBox35.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' CheckBox2 controls TextBox41-45, the group that includes the digit-only TextBox45.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            TextBox41.Enabled = True
            TextBox42.Enabled = True
            TextBox43.Enabled = True
            TextBox44.Enabled = True
            TextBox45.Enabled = True
        Else
            TextBox41.Enabled = False
            TextBox42.Enabled = False
            TextBox43.Enabled = False
            TextBox44.Enabled = False
            TextBox45.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' CheckBox3 controls TextBox36-39, not TextBox31-35 as its number might suggest.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            TextBox36.Enabled = True
            TextBox37.Enabled = True
            TextBox38.Enabled = True
            TextBox39.Enabled = True
        Else
            TextBox36.Enabled = False
            TextBox37.Enabled = False
            TextBox38.Enabled = False
            TextBox39.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' CheckBox4 controls TextBox46-49.
    ''' </summary>
    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked = True Then
            TextBox46.Enabled = True
            TextBox47.Enabled = True
            TextBox48.Enabled = True
            TextBox49.Enabled = True
        Else
            TextBox46.Enabled = False
            TextBox47.Enabled = False
            TextBox48.Enabled = False
            TextBox49.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Checks the date in TextBox4 for the driver named in ComboBox3 and only shows messages
    ''' through _okno_. It returns no result and blocks nothing, so the caller goes on whatever was
    ''' reported. Nothing happens unless both TextBox4 and ComboBox3 are filled.
    ''' </summary>
    Public Function sprawdz_date_kierowcy()
        If Len(TextBox4.Text) > 0 And Len(ComboBox3.Text) > 0 Then
            If Len(TextBox3.Text) > 0 Then
                Dim d1 As Date = glowna.txt_to_date(TextBox4.Text)
                Dim d2 As Date = glowna.txt_to_date(TextBox3.Text)
                Dim d As Integer
                ' DateDiff("d", d1, d2) gives d2 minus d1 in days. For example, TextBox4 10.05 and
                ' TextBox3 08.05 give -2, which triggers the message.
                d = DateDiff("d", d1, d2)
                If d < 0 Then
                    _okno_.Label1.Text = "Data musi być mniejsza lub = od " & TextBox3.Text
                    _okno_.ShowDialog()
                End If

            End If

            ' Finds this driver's latest date earlier than the date in TextBox3.
            glowna.sql = "select max(data) as data from zt where kierowca=@kierowca and data<@data limit 1 ;"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.Parameters.Clear()
            glowna.myCommand.Parameters.AddWithValue("@kierowca", ComboBox3.Text)
            glowna.myCommand.Parameters.AddWithValue("@data", glowna.txt_to_date(TextBox3.Text))
            glowna.myReader = glowna.myCommand.ExecuteReader()
            ' MAX returns one row even when nothing matches. If reading the date fails, the empty
            ' Catch leaves at as "", and the next check is skipped.
            glowna.myReader.Read()
            Dim at As String = ""
            Try
                Dim dt As MySql.Data.Types.MySqlDateTime
                dt = glowna.myReader.GetMySqlDateTime("data")
                at = Format(dt.GetDateTime(), "dd.MM.yyyy")
            Catch ex As Exception
            End Try
            glowna.myReader.Close()
            glowna.myCommand.Parameters.Clear()
            If Len(at) > 0 Then
                Dim d1 As Date = glowna.txt_to_date(TextBox4.Text)
                Dim d2 As Date = glowna.txt_to_date(at)
                Dim d As Integer
                ' This is TextBox4's date minus the earlier date. For example, a previous date of
                ' 12.05 and TextBox4 10.05 give -2, which triggers the message.
                d = DateDiff("d", d2, d1)
                If d < 0 Then
                    _okno_.Label1.Text = "Data musi być większa lub = od " & at
                    _okno_.ShowDialog()
                End If
            End If
            ' Looks for a row of this driver whose data2 is empty, the zero date or NULL. LIMIT 1
            ' means only the first such row is reported.
            glowna.sql = "select data from zt where kierowca=@kierowca and (data2='' or data2='0000-00-00' or data2 is null) limit 1 ;"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.Parameters.Clear()
            glowna.myCommand.Parameters.AddWithValue("@kierowca", ComboBox3.Text)
            glowna.myReader = glowna.myCommand.ExecuteReader()
            glowna.myReader.Read()
            at = ""
            Try
                Dim dt As MySql.Data.Types.MySqlDateTime
                dt = glowna.myReader.GetMySqlDateTime("data")
                at = Format(dt.GetDateTime(), "dd.MM.yyyy")

            Catch ex As Exception
            End Try
            glowna.myReader.Close()
            glowna.myCommand.Parameters.Clear()
            If Len(at) > 0 Then
                _okno_.Label1.Text = "Nie zamknięte zlecenie z " & at
                _okno_.ShowDialog()
            End If
        End If
    End Function

    ''' <summary>
    ''' Reloads the whole zt table into the grid, replacing every row.
    ''' </summary>
    Public Function wstaw_do_dgw()
        DataGridView1.Rows.Clear()
        glowna.sql = "select count(*) from zt ;"
        glowna.myCommand.CommandText = glowna.sql
        Dim ile As Long
        ile = glowna.myCommand.ExecuteScalar()
        If ile > 0 Then
            ' The grid is sized from a separate COUNT(*) before the rows are read, and each row is
            ' then filled by index i; rows saved by another user in between wait for the next refresh.
            DataGridView1.RowCount = ile
            ToolStripLabel10.Text = ile
            Dim i As Long
            i = 0
            ' Newest date first; within one date, nrd is cast to a number so that "10" comes
            ' before "9", not after it as in text order.
            glowna.sql = "select * from zt order by data desc,cast(nrd as unsigned) desc;"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myReader = glowna.myCommand.ExecuteReader()
            ' The i < ile check stops writing past RowCount if rows were added after the count.
            While i < ile AndAlso glowna.myReader.Read()
                Dim dt As MySql.Data.Types.MySqlDateTime = glowna.myReader.GetMySqlDateTime("data")
                ' A date that is not valid, such as 0000-00-00, leaves cell 0 empty instead of
                ' failing in GetDateTime.
                If dt.IsValidDateTime = True Then
                    DataGridView1.Rows(i).Cells(0).Value = Format(glowna.myReader.GetMySqlDateTime("data").GetDateTime(), "dd.MM.yyyy")
                End If
                DataGridView1.Rows(i).Cells(1).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("odb")))
                ' Columns 2 and 3 each join a country field and a place field with one space, for
                ' example "A" and "B" give "A B".
                DataGridView1.Rows(i).Cells(2).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj_zal1"))) _
                & " " & Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc_zal1")))
                DataGridView1.Rows(i).Cells(3).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj_zal2"))) _
                & " " & Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc_zal2")))
                Dim f_t As String
                f_t = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("fracht")))
                ' A numeric fracht is shown with two decimals, for example "1250.5" becomes
                ' "1250.50" with the current culture's separator. Any other text is shown as
                ' stored.
                If IsNumeric(f_t) Then
                    DataGridView1.Rows(i).Cells(4).Value = Format(Convert.ToDouble(f_t), "0.00")
                Else
                    DataGridView1.Rows(i).Cells(4).Value = f_t
                End If
                ' Cell 5 receives the X column, which ToolStripButton6_Click reads and writes
                ' back.
                DataGridView1.Rows(i).Cells(5).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("X")))
                DataGridView1.Rows(i).Cells("Numer").Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nrd")))

                i = i + 1
            End While
            glowna.myReader.Close()
        End If
    End Function


End Class
