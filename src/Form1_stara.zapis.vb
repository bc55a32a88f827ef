Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Linq
Imports System.Xml.Linq
Imports MySql.Data.MySqlClient
Partial Class Form1_stara
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Edit mode shared by the handlers. ToolStripButton1 sets "edycja", ToolStripButton2 sets
    ''' "dopisanie", and Button1_Click clears it to "" after saving. Button1_Click writes to the
    ''' database only in one of those two modes, and Escape in the key handlers removes the current
    ''' grid row only in "dopisanie".
    ''' </summary>
    Dim tryb As String

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox28 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Key handling for TextBox36, which sits between TextBox35 and ComboBox1 in the field order.
    ''' Enter, Tab and Down move on and Up moves back. PageDown saves through Button1_Click, and
    ''' Escape either drops the row being added or returns to the grid.
    ''' </summary>
    Private Sub TextBox36_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox36.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            If TextBox36.Text = "" Then
                ' A blank currency is filled with "PLN" before leaving the box, so the saved
                ' waluta column is not empty when the user skips the field.
                TextBox36.Text = "PLN"
            End If
            ComboBox1.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            TextBox35.Focus()
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Escape Then
            If tryb = "dopisanie" Then
                ' The current row is the one ToolStripButton2 appended and made current, and it
                ' has no database record yet, so removing it from the grid discards the new entry.
                ' CurrentRow must not be Nothing here.
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
                e.SuppressKeyPress = True
                DataGridView1.Focus()
            Else
                DataGridView1.Focus()
                ' Outside "dopisanie" the row stays, and the grid's selection handler is run
                ' directly for the row that is already current.
                DataGridView1_SelectionChanged(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' In the combo box, Left and Right step between fields instead of Up and Down. Up and Down are
    ''' not handled here and keep the combo box's own behaviour.
    ''' </summary>
    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Right Then
            TextBox37.Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Left Then
            TextBox36.Focus()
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
    ''' TextBox37 is the last field, so Enter, Tab and Down save just as PageDown does instead of
    ''' moving on.
    ''' </summary>
    Private Sub TextBox37_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox37.KeyDown
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Or e.KeyData = Keys.Down Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.PageDown Then
            Button1_Click(sender, e)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            ComboBox1.Focus()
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
    ''' Saves the form. In "edycja" it updates the record matching rd and nrd; in "dopisanie" it
    ''' inserts a new record and advances the document counter. In both modes it then copies the key
    ''' fields into grid cells 0 to 4. The key handlers also call it with a text box as sender and
    ''' KeyEventArgs, which it does not use. With any other tryb only the closing steps run.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim czas, termin_zaplaty, termin_zaplaty_nowego, licznik As String

        If tryb = "edycja" Then
            ' The time is taken once, so r_czas in the database and Label15 show the same value.
            czas = DateTime.Now.ToLongTimeString()
            termin_zaplaty = "0"
            ' An empty payment term is saved as "0" and the box is set to "0" as well. For
            ' example, "" is stored as "0", while "14" is stored as "14".
            If Len(TextBox37.Text) > 0 Then termin_zaplaty = TextBox37.Text Else TextBox37.Text = "0"


            ' Each text goes through glowna.format_utf, txt_to_date or format_liczby, or through
            ' MySqlHelper.EscapeString, before it is placed in the SQL. nip_kraj is always written
            ' as an empty string and zap as '2'. x is copied from grid cell 5 of the current row,
            ' and fracht is the only value left unquoted. r_data uses the yyyy.MM.dd format. The
            ' where clause needs both rd and nrd to match, and limit 1 changes at most one row.
            glowna.sql = "update zl " + _
               "set data='" + glowna.txt_to_date(TextBox3.Text) + "', kierowca='" + glowna.format_utf(TextBox5.Text) + _
               "', nr_rej1='" + glowna.format_utf(TextBox6.Text) + _
               "', nr_rej2='" + glowna.format_utf(TextBox7.Text) + "', nip_kraj='" + _
               "', regon='" + glowna.format_utf(TextBox16.Text) + "', nodb='" + glowna.format_utf(TextBox11.Text) _
               + "', nodb1='" + glowna.format_utf(TextBox12.Text) + "', uodb='" + glowna.format_utf(TextBox13.Text) _
               + "', kodb='" + glowna.format_utf(TextBox14.Text) + "', modb='" + glowna.format_utf(TextBox15.Text) _
               + "', spz='" + MySqlHelper.EscapeString(Convert.ToString(ComboBox1.SelectedItem)) + "', tez='" + MySqlHelper.EscapeString(termin_zaplaty) + "'" _
               + ", zap='2" + "', data_zal='" + glowna.txt_to_date(TextBox21.Text) + "', nazwa_zal1='" + glowna.format_utf(TextBox21A.Text) _
               + "', ulica_zal1='" + glowna.format_utf(TextBox22.Text) + "', kod_zal1='" + glowna.format_utf(TextBox23.Text) _
               + "', miejscowosc_zal1='" + glowna.format_utf(TextBox24.Text) + "', nip_kraj_zal1='" + glowna.format_utf(TextBox25.Text) _
               + "', kraj_zal1='" + glowna.format_utf(TextBox26.Text) + "', data_roz='" + glowna.txt_to_date(TextBox27.Text) _
               + "', nazwa_zal2='" + glowna.format_utf(TextBox27A.Text) + "', ulica_zal2='" + glowna.format_utf(TextBox28.Text) _
               + "', kod_zal2='" + glowna.format_utf(TextBox29.Text) + "', miejscowosc_zal2='" + glowna.format_utf(TextBox30.Text) _
               + "', nip_kraj_zal2='" + glowna.format_utf(TextBox30A.Text) + "', kraj_zal2='" + glowna.format_utf(TextBox30B.Text) _
               + "', rodzaj1='" + glowna.format_utf(TextBox31.Text) + "', rodzaj2='" + glowna.format_utf(TextBox32.Text) _
               + "', uwagi1='" + glowna.format_utf(TextBox33.Text) + "', uwagi2='" + glowna.format_utf(TextBox34.Text) _
               + "', fracht=" + glowna.format_liczby(TextBox35.Text) + ", waluta='" + MySqlHelper.EscapeString(TextBox36.Text) _
               + "', x='" + MySqlHelper.EscapeString(Convert.ToString(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(5).Value)) _
               + "', r_data='" + Format(Now, "yyyy.MM.dd") + "', r_czas='" + czas + "' " _
               + "where rd='" + MySqlHelper.EscapeString(TextBox1.Text) + "' and nrd='" + MySqlHelper.EscapeString(TextBox2.Text) + "'  limit 1; "

            ' glowna.myCommand is shared, so its CommandText is set right before running.
            ' ExecuteScalar runs the update, and its result is ignored.
            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.ExecuteScalar()

            ' Grid cells 0 to 4 mirror nrd, nodb, modb, fracht and data, so the list matches
            ' without a reload. This step needs a current row.
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value = TextBox2.Text
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value = TextBox11.Text
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value = TextBox15.Text
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(3).Value = TextBox35.Text
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(4).Value = TextBox3.Text
            ' The labels show when the record was last saved, with the date here in dd.MM.yyyy
            ' while r_data was stored as yyyy.MM.dd.
            Label14.Text = Format(Now, "dd.MM.yyyy")
            Label15.Text = czas

        End If
        If tryb = "dopisanie" Then
            termin_zaplaty_nowego = "0"
            If Len(TextBox37.Text) > 0 Then termin_zaplaty_nowego = TextBox37.Text Else TextBox37.Text = "0"

            ' The values follow the column list position by position, so a new column needs its
            ' value at the same place. Unlike the update, nip_kraj and zap are stored empty, and
            ' x, r_data and r_czas are left empty. fracht is quoted here, and waluta goes through
            ' format_utf.
            glowna.sql = "insert into zl (rd,nrd,data,kierowca,nr_rej1,nr_rej2,nip_kraj,regon,nodb,nodb1,uodb,kodb,modb,zap,data_zal,nazwa_zal1,ulica_zal1,kod_zal1,miejscowosc_zal1,nip_kraj_zal1,kraj_zal1,data_roz,nazwa_zal2,ulica_zal2,kod_zal2,miejscowosc_zal2,nip_kraj_zal2,kraj_zal2,rodzaj1,rodzaj2,uwagi1,uwagi2,fracht,waluta,spz,tez,x,r_data,r_czas)" + _
            " values " + _
            "('" + glowna.format_utf(TextBox1.Text) + "','" + glowna.format_utf(TextBox2.Text) + "','" + glowna.txt_to_date(TextBox3.Text) + "','" + glowna.format_utf(TextBox5.Text) + "','" + glowna.format_utf(TextBox6.Text) + "','" + glowna.format_utf(TextBox7.Text) + "','','" + glowna.format_utf(TextBox16.Text) + "','" + glowna.format_utf(TextBox11.Text) _
              + "','" + glowna.format_utf(TextBox12.Text) + "','" + glowna.format_utf(TextBox13.Text) + "','" + glowna.format_utf(TextBox14.Text) _
              + "','" + glowna.format_utf(TextBox15.Text) + "','','" + _
              glowna.txt_to_date(TextBox21.Text) + "','" + glowna.format_utf(TextBox21A.Text) + "','" + glowna.format_utf(TextBox22.Text) _
             + "','" + glowna.format_utf(TextBox23.Text) + "','" + glowna.format_utf(TextBox24.Text) + "','" + glowna.format_utf(TextBox25.Text) _
             + "','" + glowna.format_utf(TextBox26.Text) + "','" + glowna.txt_to_date(TextBox27.Text) + "','" + glowna.format_utf(TextBox27A.Text) + "','" + glowna.format_utf(TextBox28.Text) _
             + "','" + glowna.format_utf(TextBox29.Text) + "','" + glowna.format_utf(TextBox30.Text) + "','" + glowna.format_utf(TextBox30A.Text) _
             + "','" + glowna.format_utf(TextBox30B.Text) + "','" + glowna.format_utf(TextBox31.Text) + "','" + glowna.format_utf(TextBox32.Text) _
              + "','" + glowna.format_utf(TextBox33.Text) + "','" + glowna.format_utf(TextBox34.Text) + "','" + glowna.format_liczby(TextBox35.Text) _
             + "','" + glowna.format_utf(TextBox36.Text) + "','" + MySqlHelper.EscapeString(Convert.ToString(ComboBox1.SelectedItem)) + "','" + MySqlHelper.EscapeString(termin_zaplaty_nowego) + "','','','');"
            glowna.myCommand.CommandText = glowna.sql

            glowna.myCommand.ExecuteScalar()

            ' The counter is advanced only after the insert has run. For example, a stored "41"
            ' becomes "42", which is saved back and shown in TextBox2, while a missing or
            ' non-numeric value restarts at "1". TextBox2 already held counter plus one from
            ' ToolStripButton2, so with an unchanged counter the number shown matches the one
            ' inserted.
            licznik = glowna.param.Read("Strona1", "LicznikDowodowZL", "")
            If IsNumeric(licznik) Then licznik = Convert.ToString(Convert.ToInt32(licznik) + 1) Else licznik = "1"
            TextBox2.Text = licznik
            glowna.param.Save("Strona1", "LicznikDowodowZL", TextBox2.Text)
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value = TextBox2.Text
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value = TextBox11.Text
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value = TextBox15.Text
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(3).Value = TextBox35.Text
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(4).Value = TextBox3.Text

        End If
        ' The mode is cleared and wylacz is called whether or not anything was saved. A second
        ' call therefore writes nothing until a toolbar button sets tryb again.
        tryb = ""
        wylacz()
        DataGridView1.Focus()
    End Sub

    ''' <summary>
    ''' Clicking a grid cell drops a trailing row whose cell 0 is still empty. Only Button1_Click
    ''' fills cell 0, so such a row was added by ToolStripButton2 and never saved. A fresh cell
    ''' holds Nothing, which VB's = treats as equal to "".
    ''' </summary>
    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        If DataGridView1.RowCount > 0 Then
            If DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(0).Value = "" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.RowCount - 1))
            End If
        End If
    End Sub


    ''' <summary>
    ''' Starts editing the record already shown. The fields are switched on with wlacz, and the
    ''' caret is put at the start of the date field with nothing selected.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        wlacz()
        TextBox3.Select()
        TextBox3.SelectionStart = 0
        TextBox3.SelectionLength = 0
        tryb = "edycja"
    End Sub

    ''' <summary>
    ''' Starts a new record. A blank grid row is appended and made current, the fields are cleared
    ''' with czysc and switched on with wlacz, and defaults are filled in.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        DataGridView1.Rows.Add()
        DataGridView1.Rows(DataGridView1.RowCount - 1).Selected = True
        ' Setting CurrentCell makes the new row CurrentRow, which Button1_Click and the Escape
        ' handlers rely on; selecting the row alone does not do this.
        DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(0)
        czysc()
        wlacz()
        TextBox1.Text = "ZL"
        ' The proposed number is the stored counter plus one, read through Val, so a missing
        ' counter gives 1 and "41" gives 42. The counter itself is saved only in Button1_Click.
        TextBox2.Text = Convert.ToString(Val(glowna.param.Read("Strona1", "LicznikDowodowZL", "")) + 1)
        TextBox3.Text = Format(Now, "dd.MM.yyyy")
        TextBox21.Text = Format(Now, "dd.MM.yyyy")
        TextBox27.Text = Format(Now, "dd.MM.yyyy")

        ' Freight starts at zero, written with a comma as the decimal separator.
        TextBox35.Text = "0,00"
        ' The default payment method and term come from the Strona2 section of the settings, and a
        ' missing key leaves the field empty.
        ComboBox1.Text = glowna.param.Read("Strona2", "DomyslnySposobZaplaty", "")
        TextBox37.Text = glowna.param.Read("Strona2", "DomyslnyTerminZaplaty", "")
        TextBox3.Focus()
        TextBox3.Select()
        TextBox3.SelectionStart = 0
        TextBox3.SelectionLength = 0
        tryb = "dopisanie"
    End Sub

    ''' <summary>
    ''' Deletes the shown record after a yes/no question. If the deleted number equals the stored
    ''' counter, the counter is lowered so the number is offered again. With the counter at 42,
    ''' deleting 42 sets it to 41 and the next new record proposes 42, while deleting 40 leaves the
    ''' counter at 42.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click

        ' The default answer is "N", so pressing Enter in the dialog keeps the record.
        _oknotn_.tn = "N"
        _oknotn_.Label1.Text = "Czy chcesz wykasować zlecenie ZL-" + TextBox2.Text
        _oknotn_.ShowDialog()
        If _oknotn_.taknie = "T" Then
            If Val(glowna.param.Read("Strona1", "LicznikDowodowZL", "")) = Val(TextBox2.Text) Then
                glowna.param.Save("Strona1", "LicznikDowodowZL", Convert.ToString(Val(TextBox2.Text) - 1))
            End If
            ' The delete matches nrd only, not rd, and limit 1 removes at most one row.
            glowna.sql = "delete from zl where nrd='" + MySqlHelper.EscapeString(TextBox2.Text) + "'  limit 1;"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.ExecuteNonQuery()
            DataGridView1.Rows.Remove(DataGridView1.CurrentRow)

        End If
    End Sub
End Class
