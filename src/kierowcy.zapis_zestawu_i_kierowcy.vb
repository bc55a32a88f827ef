' Saves driver records and driver-to-vehicle assignments (the flota table) from the kierowcy form
' to MySQL, through the shared command, reader and sql string held by glowna. Key handlers on the
' tractor and trailer registration boxes look the number up in pojazd1 or pojazd2 and copy the
' vehicle's details into display boxes. They also warn when another driver already holds that
' vehicle in flota. zapisz_flota and zapisz_kierowcy choose update or insert from the hidden key
' cell of the current grid row, then copy the typed values back into that row. Every query reuses
' glowna.myCommand, so each step clears its parameters and closes any open reader before the next
' command runs.
Imports MySql.Data.MySqlClient
Imports System.Math


Partial Public Class kierowcy
    Inherits System.Windows.Forms.Form

    Dim lp As Int16

    ''' <summary>
    ''' Apart from TextBox63, which is an input, these boxes are filled by the two KeyDown handlers.
    ''' The odd numbers 71, 73, 75 and 77, plus 70, take the vin, waznosc_oc, przeglad,
    ''' rodzaj_naczepy and euro columns of pojazd1. The even numbers 72 to 78 take the matching
    ''' columns of pojazd2.
    ''' </summary>
    Friend WithEvents TextBox78 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox76 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox74 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox72 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox63 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox77 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox75 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox73 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox70 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox71 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These are columns of DataGridView1. zapisz_kierowcy addresses lpp, uprawnienia and
    ''' uprawnienia_data by name, and lpp holds the kierowcy lp key, which is empty for a row not
    ''' yet saved.
    ''' </summary>
    Friend WithEvents paszport As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents badania As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lpp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uprawnienia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uprawnienia_data As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Handles keys in the tractor registration box: it confirms the number against pojazd1, saves
    ''' on Page Down, steps back on Up and leaves on Escape.
    ''' </summary>
    Private Sub TextBox62_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox62.KeyDown
        ' Enter, Tab and Down all confirm the number. An unknown number only shows a message, and
        ' focus still moves on to the trailer box.
        If e.KeyData = Keys.Return Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            Dim ile As Object
            Dim komunikat As String
            glowna.sql = "select count(*) from pojazd1 where nr_rej1=@nr_rej ;"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.Parameters.Clear()
            glowna.myCommand.Parameters.AddWithValue("@nr_rej", TextBox62.Text)
            ' ile is Object, so the boxed count(*) result is compared with 0 through late binding.
            ile = glowna.myCommand.ExecuteScalar
            If ile > 0 Then
                glowna.sql = "select * from pojazd1 where nr_rej1=@nr_rej ;"
                glowna.myCommand.CommandText = glowna.sql
                glowna.myCommand.Parameters.Clear()
                glowna.myCommand.Parameters.AddWithValue("@nr_rej", TextBox62.Text)
                glowna.myReader = glowna.myCommand.ExecuteReader
                ' If several pojazd1 rows share the number, the boxes end up holding the last row
                ' read.
                While glowna.myReader.Read
                    TextBox71.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("vin")))
                    TextBox73.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("waznosc_oc")))
                    TextBox75.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("przeglad")))
                    TextBox77.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("rodzaj_naczepy")))
                    TextBox70.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("euro")))
                End While
                ' The reader must be closed before glowna.myCommand runs again, because a MySQL
                ' connection allows only one open reader at a time.
                glowna.myReader.Close()

                glowna.sql = "select count(*) from flota where nr_rej1=@nr_rej and nazwisko<>@nazwisko ;"
                glowna.myCommand.CommandText = glowna.sql
                glowna.myCommand.Parameters.Clear()
                glowna.myCommand.Parameters.AddWithValue("@nr_rej", TextBox62.Text)
                ' The name goes through format_utf, just as zapisz_flota stores it, so the current
                ' driver's own flota row is left out of the match.
                glowna.myCommand.Parameters.AddWithValue("@nazwisko", glowna.format_utf(ComboBox61.Text))
                ile = glowna.myCommand.ExecuteScalar
                ' The warning blocks nothing: the number stays in the box and is saved with the
                ' rest of the row.
                If ile > 0 Then
                    glowna.sql = "select * from flota where nr_rej1=@nr_rej and nazwisko<>@nazwisko limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    glowna.myCommand.Parameters.Clear()
                    glowna.myCommand.Parameters.AddWithValue("@nr_rej", TextBox62.Text)
                    glowna.myCommand.Parameters.AddWithValue("@nazwisko", glowna.format_utf(ComboBox61.Text))
                    glowna.myReader = glowna.myCommand.ExecuteReader
                    ' The count above was positive, so a single row is expected and read without a
                    ' loop.
                    glowna.myReader.Read()
                    komunikat = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nazwisko")))
                    glowna.myReader.Close()
                    _okno_.Label1.Text = "Pojazd już przypisany: " & komunikat
                    _okno_.ShowDialog()
                End If


                TextBox63.Focus()
                ' Suppressing the key keeps Enter, Tab or Down from also being handled by the box
                ' after focus has moved.
                e.SuppressKeyPress = True
            Else
                _okno_.Label1.Text = "Brak takiego numeru!"
                _okno_.ShowDialog()
                TextBox63.Focus()
                e.SuppressKeyPress = True
            End If
        End If

        ' Keys.Next is Page Down. It saves the assignment and calls wylacz without doing the
        ' pojazd1 lookup.
        If e.KeyData = Keys.Next Then
            zapisz_flota()
            wylacz()
            e.SuppressKeyPress = True

        End If

        If e.KeyData = Keys.Up Then

            ComboBox61.Focus()
            e.SuppressKeyPress = True


        End If
        ' Escape calls wylacz without saving, and the key press is not suppressed.
        If e.KeyData = Keys.Escape Then
            wylacz()
        End If

    End Sub

    ''' <summary>
    ''' Handles keys in the trailer registration box. Confirming here is the last step of the row:
    ''' in every confirm branch the assignment is saved and wylacz is called.
    ''' </summary>
    Private Sub TextBox63_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox63.KeyDown

        If e.KeyData = Keys.Return Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            ' An empty trailer number is allowed, and the row is saved with nr_rej2 empty.
            If Len(TextBox63.Text) > 0 Then
                Dim ile As Object
                Dim komunikat As String
                glowna.sql = "select count(*) from pojazd2 where nr_rej2=@nr_rej ;"
                glowna.myCommand.CommandText = glowna.sql
                glowna.myCommand.Parameters.Clear()
                glowna.myCommand.Parameters.AddWithValue("@nr_rej", TextBox63.Text)
                ile = glowna.myCommand.ExecuteScalar
                If ile > 0 Then
                    ' The row is saved and wylacz runs before the trailer details are loaded and
                    ' the duplicate check is made, so any warning appears after the row is already
                    ' stored.
                    zapisz_flota()
                    wylacz()


                    e.SuppressKeyPress = True


                    glowna.sql = "select * from pojazd2 where nr_rej2=@nr_rej ;"
                    glowna.myCommand.CommandText = glowna.sql
                    glowna.myCommand.Parameters.Clear()
                    glowna.myCommand.Parameters.AddWithValue("@nr_rej", TextBox63.Text)
                    glowna.myReader = glowna.myCommand.ExecuteReader
                    While glowna.myReader.Read

                        TextBox72.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("vin2")))
                        TextBox74.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("waznosc_oc2")))
                        TextBox76.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("przeglad2")))
                        TextBox78.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("rodzaj_naczepy2")))
                    End While
                    glowna.myReader.Close()

                    glowna.sql = "select count(*) from flota where nr_rej2=@nr_rej and nazwisko<>@nazwisko ;"
                    glowna.myCommand.CommandText = glowna.sql
                    glowna.myCommand.Parameters.Clear()
                    glowna.myCommand.Parameters.AddWithValue("@nr_rej", TextBox63.Text)
                    glowna.myCommand.Parameters.AddWithValue("@nazwisko", glowna.format_utf(ComboBox61.Text))
                    ile = glowna.myCommand.ExecuteScalar
                    If ile > 0 Then
                        glowna.sql = "select * from flota where nr_rej2=@nr_rej and nazwisko<>@nazwisko limit 1;"
                        glowna.myCommand.CommandText = glowna.sql
                        glowna.myCommand.Parameters.Clear()
                        glowna.myCommand.Parameters.AddWithValue("@nr_rej", TextBox63.Text)
                        glowna.myCommand.Parameters.AddWithValue("@nazwisko", glowna.format_utf(ComboBox61.Text))
                        glowna.myReader = glowna.myCommand.ExecuteReader
                        glowna.myReader.Read()
                        komunikat = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nazwisko")))
                        glowna.myReader.Close()
                        _okno_.Label1.Text = "Naczepa już przypisana: " & komunikat
                        _okno_.ShowDialog()


                    End If
                Else
                    ' An unknown trailer number is still saved once the message is closed.
                    _okno_.Label1.Text = "Brak takiego numeru!"
                    _okno_.ShowDialog()
                    zapisz_flota()
                    wylacz()
                    e.SuppressKeyPress = True


                End If
            Else
                zapisz_flota()
                wylacz()

                e.SuppressKeyPress = True
            End If
        End If

        If e.KeyData = Keys.Next Then

            zapisz_flota()
            wylacz()
            e.SuppressKeyPress = True


        End If

        If e.KeyData = Keys.Up Then
            TextBox62.Focus()
            e.SuppressKeyPress = True


        End If
        If e.KeyData = Keys.Escape Then
            wylacz()
        End If
    End Sub

    ''' <summary>
    ''' Writes the driver, tractor and trailer typed in ComboBox61, TextBox62 and TextBox63 to flota
    ''' for the current row of DataGridView4. It updates the row when it already has a key and
    ''' otherwise inserts it under a new key.
    ''' </summary>
    Function zapisz_flota()

        ' Nothing is written only when all three fields are empty, so any one filled field is
        ' enough to save a row.
        If Len(ComboBox61.Text) = 0 And Len(TextBox62.Text) = 0 And Len(TextBox63.Text) = 0 Then
            Exit Function
        End If


        tryb = ""
        Dim lp_spr As String = ""


        If DataGridView4.RowCount > 0 Then
            ' lp4 is the hidden flota key cell; an empty cell means the current row has not been
            ' saved yet. This step expects DataGridView4 to have a current row.
            lp_spr = Convert.ToString(DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("lp4").Value)
        End If

        If Len(lp_spr) > 0 Then
            glowna.sql = "update flota " & _
            "set nazwisko=@nazwisko, nr_rej1=@nr_rej1, nr_rej2=@nr_rej2 where lp=@lp ;"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.Parameters.Clear()
            glowna.myCommand.Parameters.AddWithValue("@nazwisko", glowna.format_utf(ComboBox61.Text))
            glowna.myCommand.Parameters.AddWithValue("@nr_rej1", glowna.format_utf(TextBox62.Text))
            glowna.myCommand.Parameters.AddWithValue("@nr_rej2", glowna.format_utf(TextBox63.Text))
            glowna.myCommand.Parameters.AddWithValue("@lp", lp_spr)
            ' ExecuteScalar is used only to run the statement, and its result is discarded.
            glowna.myCommand.ExecuteScalar()


        Else
            ' The new key is one above the highest lp: keys 1, 2 and 5 give 6. On an empty table
            ' max returns NULL, which Convert.ToString turns into an empty string, so the key
            ' falls back to 1.
            glowna.sql = "select max(lp+1) from flota;"
            glowna.myCommand.CommandText = glowna.sql
            lp_spr = Convert.ToString(glowna.myCommand.ExecuteScalar)
            If Len(lp_spr) = 0 Then
                lp_spr = "1"
            End If

            glowna.sql = "insert into flota " & _
            "(lp,nazwisko,nr_rej1,nr_rej2) " & "values " & _
            "(@lp,@nazwisko,@nr_rej1,@nr_rej2 );"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.Parameters.Clear()
            glowna.myCommand.Parameters.AddWithValue("@lp", lp_spr)
            glowna.myCommand.Parameters.AddWithValue("@nazwisko", glowna.format_utf(ComboBox61.Text))
            glowna.myCommand.Parameters.AddWithValue("@nr_rej1", glowna.format_utf(TextBox62.Text))
            glowna.myCommand.Parameters.AddWithValue("@nr_rej2", glowna.format_utf(TextBox63.Text))
            glowna.myCommand.ExecuteScalar()

        End If

        ' Columns 0 to 2 hold driver, tractor and trailer. Writing lp_spr back into lp4 makes the
        ' next save of this row an update rather than a second insert.
        DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells(0).Value = ComboBox61.Text
        DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells(1).Value = TextBox62.Text
        DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells(2).Value = TextBox63.Text
        DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells("lp4").Value = lp_spr
        DataGridView4.Focus()

    End Function

    ''' <summary>
    ''' Saves the driver fields from TextBox1 to TextBox8A to kierowcy for the current row of
    ''' DataGridView1, using the same update-or-insert rule on the lpp key as zapisz_flota.
    ''' </summary>
    Function zapisz_kierowcy()

        ' Only the driver name is required; the other fields may be empty.
        If Len(TextBox1.Text) = 0 Then
            Exit Function
        End If

        tryb = ""
        Dim lp_spr As String = ""

        If DataGridView1.RowCount > 0 Then
            lp_spr = Convert.ToString(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("lpp").Value)
        End If

        If Len(lp_spr) > 0 Then
            glowna.sql = "update kierowcy " & _
            "set nazwisko=@nazwisko, dowod=@dowod" & _
            ", paszport=@paszport, badania=@badania, telefon=@telefon" & _
            ", uprawnienia=@uprawnienia, uprawnienia_data=@uprawnienia_data where lp=@lp ;"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.Parameters.Clear()
            glowna.myCommand.Parameters.AddWithValue("@nazwisko", glowna.format_utf(TextBox1.Text))
            glowna.myCommand.Parameters.AddWithValue("@dowod", glowna.format_utf(TextBox4.Text))
            glowna.myCommand.Parameters.AddWithValue("@paszport", glowna.format_utf(TextBox5.Text))
            ' The date fields badania and uprawnienia_data go through txt_to_date, while the text
            ' fields go through format_utf.
            glowna.myCommand.Parameters.AddWithValue("@badania", glowna.txt_to_date(TextBox5A.Text))
            glowna.myCommand.Parameters.AddWithValue("@telefon", glowna.format_utf(TextBox6.Text))
            glowna.myCommand.Parameters.AddWithValue("@uprawnienia", glowna.format_utf(TextBox8.Text))
            glowna.myCommand.Parameters.AddWithValue("@uprawnienia_data", glowna.txt_to_date(TextBox8A.Text))
            glowna.myCommand.Parameters.AddWithValue("@lp", lp_spr)
            glowna.myCommand.ExecuteScalar()


        Else
            ' The key is worked out as in zapisz_flota: one above the highest lp, or 1 when the
            ' table is empty.
            glowna.sql = "select max(lp+1) from kierowcy;"
            glowna.myCommand.CommandText = glowna.sql
            lp_spr = Convert.ToString(glowna.myCommand.ExecuteScalar)
            If Len(lp_spr) = 0 Then
                lp_spr = "1"
            End If

            glowna.sql = "insert into kierowcy " & _
            "(lp,nazwisko,dowod,paszport,badania,telefon,uprawnienia,uprawnienia_data) " & "values " & _
            "(@lp,@nazwisko,@dowod,@paszport,@badania,@telefon," & _
            "@uprawnienia,@uprawnienia_data );"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.Parameters.Clear()
            glowna.myCommand.Parameters.AddWithValue("@lp", lp_spr)
            glowna.myCommand.Parameters.AddWithValue("@nazwisko", glowna.format_utf(TextBox1.Text))
            glowna.myCommand.Parameters.AddWithValue("@dowod", glowna.format_utf(TextBox4.Text))
            glowna.myCommand.Parameters.AddWithValue("@paszport", glowna.format_utf(TextBox5.Text))
            glowna.myCommand.Parameters.AddWithValue("@badania", glowna.txt_to_date(TextBox5A.Text))
            glowna.myCommand.Parameters.AddWithValue("@telefon", glowna.format_utf(TextBox6.Text))
            glowna.myCommand.Parameters.AddWithValue("@uprawnienia", glowna.format_utf(TextBox8.Text))
            glowna.myCommand.Parameters.AddWithValue("@uprawnienia_data", glowna.txt_to_date(TextBox8A.Text))
            glowna.myCommand.ExecuteScalar()

        End If


        ' Cells 0 to 4 map by position to name, dowod, paszport, badania and telefon, while lpp
        ' and the uprawnienia columns are set by name. The grid shows the text as typed, not the
        ' converted values.
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value = TextBox1.Text
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value = TextBox4.Text
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value = TextBox5.Text
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(3).Value = TextBox5A.Text
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(4).Value = TextBox6.Text
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("lpp").Value = lp_spr
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("uprawnienia").Value = TextBox8.Text
        DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("uprawnienia_data").Value = TextBox8A.Text
        DataGridView1.Focus()

    End Function

End Class
