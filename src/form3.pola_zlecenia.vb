Partial Public Class form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the fields with the zt order of the current grid row, found by its number and date.
    ''' An empty grid clears the fields instead. Either way the fields end locked.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        If DataGridView1.CurrentRow IsNot Nothing Then
            TextBox1.Text = "ZT"
            ' Only the number is read by column name; the date and cells 4 and 5 are read by
            ' position, so moving grid columns shifts TextBox3, TextBox53 and status_box without
            ' any error.
            TextBox2.Text = Convert.ToString(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("Numer").Value)
            TextBox3.Text = Convert.ToString(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value)
            TextBox53.Text = Convert.ToString(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(4).Value)
            status_box.Text = Convert.ToString(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(5).Value)

            ' The command, its SQL text and the reader live on glowna and are shared by other
            ' queries, so parameters are cleared before new ones are bound; leftovers would
            ' otherwise be sent as well.
            glowna.sql = "select * from zt where nrd=@nrd and data=@data limit 1;"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.Parameters.Clear()
            glowna.myCommand.Parameters.AddWithValue("@nrd", TextBox2.Text)
            ' @data comes from TextBox3 through glowna.txt_to_date, not straight from the grid
            ' cell, so the text copied from cell 0 above is what gets matched.
            glowna.myCommand.Parameters.AddWithValue("@data", glowna.txt_to_date(TextBox3.Text))
            glowna.myReader = glowna.myCommand.ExecuteReader()
            ' LIMIT 1 means this body runs at most once. If no row matches, nothing below runs,
            ' and every field other than TextBox1-3, TextBox53 and status_box keeps what the
            ' previous row left in it.
            While glowna.myReader.Read()
                ' Date columns go through data_txt so that NULL or zero dates show as an empty
                ' box; the other columns rely on Convert.ToString, which turns DBNull into an
                ' empty string.
                TextBox4.Text = data_txt("data2")
                ' Each column is found by name with GetOrdinal, so the column order of zt does not
                ' matter, but a renamed or dropped column makes GetOrdinal throw and stops the
                ' fill partway.
                ComboBox3.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kierowca")))
                TextBox6.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nr_rej1")))
                TextBox7.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nr_rej2")))
                TextBox16.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj")))
                TextBox17.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("regon")))
                TextBox11.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("odb")))
                ' Combo boxes are given Text rather than a selected item, so a stored value that
                ' is not among their items still shows.
                ComboBox2.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb")))
                TextBox12.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nodb1")))
                TextBox13.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("uodb")))
                TextBox14.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kodb")))
                TextBox15.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("modb")))
                ComboBox1.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("spz")))
                TextBox57.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("tez")))
                TextBox21.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj_zal1")))
                TextBox22.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj_zal1")))
                TextBox23.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod_zal1")))
                TextBox24.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc_zal1")))
                TextBox25.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("waga_zal1")))
                TextBox26.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj_zal2")))
                TextBox27.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj_zal2")))
                TextBox28.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod_zal2")))
                TextBox29.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc_zal2")))
                TextBox31.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj2_zal1")))
                TextBox32.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj2_zal1")))
                TextBox33.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod2_zal1")))
                TextBox34.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc2_zal1")))
                TextBox35.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("waga2_zal1")))
                TextBox36.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj2_zal2")))
                TextBox37.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj2_zal2")))
                TextBox38.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod2_zal2")))
                TextBox39.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc2_zal2")))
                TextBox41.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj3_zal1")))
                TextBox42.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj3_zal1")))
                TextBox43.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod3_zal1")))
                TextBox44.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc3_zal1")))
                TextBox45.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("waga3_zal1")))
                TextBox46.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj3_zal2")))
                TextBox47.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kraj3_zal2")))
                TextBox48.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("kod3_zal2")))
                TextBox49.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc3_zal2")))
                TextBox51.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("uwagi1")))
                TextBox52.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("uwagi2")))
                TextBox54.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("fracht_km")))
                TextBox55.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("podjazd")))
                TextBox56.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("waluta")))
                TextBox58.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("fv_nrd")))
                ' r_data also goes through data_txt, while r_czas below is shown as the plain text
                ' Convert.ToString gives, with no format applied.
                Label14.Text = data_txt("r_data")
                Label15.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("r_czas")))
                Label16.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("operator")))
            End While
            ' The reader must be closed before the shared command runs again, since the connection
            ' it uses takes only one open reader at a time.
            glowna.myReader.Close()
            glowna.myCommand.Parameters.Clear()
        Else
            czysc()
        End If
        ' wylacz runs on both paths and sets tryb to "", so moving to another row ends any edit or
        ' new-order mode begun from the tool strip.
        wylacz()
    End Sub

    ''' <summary>
    ''' A date column of the current zt row as dd.MM.yyyy; "" for NULL or a zero date.
    ''' </summary>
    Private Function data_txt(ByVal kolumna As String) As String
        ' Returns "" unless the reader hands back a MySqlDateTime; a plain DateTime value would
        ' also give "" here.
        Dim wartosc As Object = glowna.myReader.GetValue(glowna.myReader.GetOrdinal(kolumna))
        ' AndAlso keeps CType from being tried on DBNull or any other type; IsValidDateTime is
        ' false for a zero date, which GetDateTime could not turn into a DateTime.
        If TypeOf wartosc Is MySql.Data.Types.MySqlDateTime AndAlso CType(wartosc, MySql.Data.Types.MySqlDateTime).IsValidDateTime Then
            ' For example, day 5 of month 3 comes out as "05.03." followed by the four-digit year.
            Return Format(CType(wartosc, MySql.Data.Types.MySqlDateTime).GetDateTime, "dd.MM.yyyy")
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Unlocks what is typed for an order. The contractor's details (TextBox11-17) come from zo,
    ''' and the second and third stops open with their check boxes; F7 unlocks those for a search.
    ''' </summary>
    Public Function wlacz()
        ' TextBox1, TextBox2 and status_box are left out, so the type, number and status of an
        ' order stay locked while editing; the check boxes are included, but text boxes 31-49 are
        ' not.
        For Each pole As Control In {TextBox3, TextBox4, ComboBox3, TextBox6, TextBox7, ComboBox2, TextBox21, TextBox22, TextBox23, TextBox24, TextBox25,
                                     TextBox26, TextBox27, TextBox28, TextBox29, CheckBox1, CheckBox2, CheckBox3, CheckBox4,
                                     TextBox51, TextBox52, TextBox53, TextBox54, TextBox55, TextBox56, TextBox57, TextBox58, ComboBox1}
            pole.Enabled = True
        Next
    End Function

    ''' <summary>
    ''' Every field of an order, those only F7 unlocks included.
    ''' </summary>
    Private Function pola() As Control()
        ' This one list serves both wylacz and czysc, so a field added here is both locked and
        ' cleared. The check boxes stay out because czysc sets Text, which for a check box is its
        ' caption; wylacz adds them separately.
        Return {TextBox1, TextBox2, TextBox3, TextBox4, ComboBox3, TextBox6, TextBox7, ComboBox2, TextBox11, TextBox12, TextBox13, TextBox14, TextBox15, TextBox16, TextBox17,
                TextBox21, TextBox22, TextBox23, TextBox24, TextBox25, TextBox26, TextBox27, TextBox28, TextBox29, TextBox31, TextBox32, TextBox33, TextBox34, TextBox35,
                TextBox36, TextBox37, TextBox38, TextBox39, TextBox41, TextBox42, TextBox43, TextBox44, TextBox45, TextBox46, TextBox47, TextBox48, TextBox49,
                TextBox51, TextBox52, TextBox53, TextBox54, TextBox55, TextBox56, TextBox57, TextBox58, ComboBox1, status_box}
    End Function

    ''' <summary>
    ''' Locks every field and the stop check boxes, and clears tryb.
    ''' </summary>
    Public Function wylacz()
        ' Concat joins the check boxes to the array only for this loop; pola itself stays without
        ' them.
        For Each pole As Control In pola().Concat({CheckBox1, CheckBox2, CheckBox3, CheckBox4})
            pole.Enabled = False
        Next
        ' "" marks that no edit or new order is under way; the tool strip buttons set "edycja" or
        ' "dopisanie".
        tryb = ""
    End Function

    ''' <summary>
    ''' Empties the order's fields and the record labels. ComboBox1 is left with no item, so a
    ''' search (F7) does not filter on it; F5 and Shown pick its first item themselves.
    ''' </summary>
    Public Function czysc()
        ' TextBox1 and status_box are in pola, so they are emptied too; the selection handler
        ' refills TextBox1 with "ZT".
        For Each pole As Control In pola()
            pole.Text = ""
        Next
        ' waga_box is not in pola, so it is cleared here by hand and is never locked by wylacz.
        waga_box.Text = ""
        ' Coming after the loop, this drops any selected item as well as the text.
        ComboBox1.SelectedIndex = -1
        ' Labels 14-16 are filled only by the selection handler and are not in pola, so they need
        ' their own lines here.
        Label14.Text = ""
        Label15.Text = ""
        Label16.Text = ""
    End Function
End Class
