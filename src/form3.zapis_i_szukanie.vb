Imports MySql.Data.MySqlClient
Imports MySql.Data.Types
Partial Public Class form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dispatches on tryb: "edycja" rewrites the selected record, "dopisanie" inserts a new one and
    ''' "szukanie" fills the grid from a filtered query. The checkbox reset and weight sum always
    ''' run first, and the reset of tryb, wylacz and the grid focus always run last. With any other
    ''' tryb value, only those first and last steps run.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        CheckBox1.Checked = False
        CheckBox2.Checked = False
        CheckBox3.Checked = False

        CheckBox4.Checked = False
        waga_box.Text = "0"
        If IsNumeric(TextBox25.Text) Then
            waga_box.Text = System.Convert.ToString(System.Convert.ToDouble(waga_box.Text) + System.Convert.ToDouble(TextBox25.Text))
        End If
        If IsNumeric(TextBox35.Text) Then
            waga_box.Text = System.Convert.ToString(System.Convert.ToDouble(waga_box.Text) + System.Convert.ToDouble(TextBox35.Text))
        End If
        If IsNumeric(TextBox45.Text) Then
            waga_box.Text = System.Convert.ToString(System.Convert.ToDouble(waga_box.Text) + System.Convert.ToDouble(TextBox45.Text))
        End If
        If tryb = "edycja" Then

            Dim _czas, _data_poprz, _tez, _fracht_km, _nrd, _data2_poprz, _podjazd As String


            ' This one time value is both stored as r_czas and shown in Label15, so the database
            ' and the form agree.
            _czas = DateTime.Now.ToLongTimeString()


            _tez = "0"
            ' The single-line If/Else either takes the typed payment term or, when the box is
            ' empty, writes "0" into the box too. Either way, _tez is never empty when it reaches
            ' the @tez parameter.
            If Len(TextBox57.Text) > 0 Then _tez = TextBox57.Text Else TextBox57.Text = "0"
            _fracht_km = TextBox54.Text
            ' Empty km and extra-charge boxes become "0" before kwoty_parametry passes them to
            ' format_liczby.
            If Len(_fracht_km) = 0 Then _fracht_km = "0"

            _podjazd = TextBox55.Text
            If Len(_podjazd) = 0 Then _podjazd = "0"

            ' These start empty so that, when no earlier record is found, _data_poprz stays "" and
            ' the closing step below is skipped.
            _nrd = "" : _data_poprz = "" : _data2_poprz = ""

            ' This finds the same driver's latest record dated strictly before the date in
            ' TextBox3. With order by data desc and limit 1, the loop below runs at most once.
            glowna.sql = "select * from zt where kierowca='" + glowna.format_utf(ComboBox3.Text) + "' and data<'" + glowna.txt_to_date(TextBox3.Text) + "' order by data desc limit 1 ;"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myReader = glowna.myCommand.ExecuteReader()
            Do While glowna.myReader.Read
                _nrd = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nrd")))

                ' If the date cannot be read or converted, the exception is swallowed and
                ' _data_poprz stays "". That reads the same as having no earlier record.
                Try
                    Dim _dat As MySql.Data.Types.MySqlDateTime
                    _dat = glowna.myReader.GetMySqlDateTime("data")
                    _data_poprz = Format(_dat.GetDateTime, "dd.MM.yyyy")
                Catch ex As Exception

                End Try
                ' An empty _data2_poprz after this block means the earlier record has no end date,
                ' or one that could not be converted.
                Try
                    Dim _dat As MySql.Data.Types.MySqlDateTime
                    _dat = glowna.myReader.GetMySqlDateTime("data2")
                    _data2_poprz = Format(_dat.GetDateTime, "dd.MM.yyyy")
                Catch ex As Exception

                End Try
            Loop
            ' The reader must be closed before the next command runs on the shared
            ' glowna.myCommand and its connection.
            glowna.myReader.Close()


            ' There are three outcomes. With no earlier record, nothing changes. If the earlier
            ' record is still open, it is closed at once. If it already has an end date, a second
            ' search looks for an open record on that same day.
            If (Len(_data_poprz) > 0) Then  'sa wczesniejsze wpisy
                If (Len(_data2_poprz) = 0) Then        'jezeli jest wczesniejszy bez daty konca
                    ' This closes the previous trip: its data2 becomes the new start date. For
                    ' example, a record from 01.03 with no end and TextBox3 = 10.03 gives that
                    ' record data2 = 10.03. The match uses nrd, driver and date, and limit 1
                    ' changes at most one row.
                    glowna.sql = "update zt set data2='" + glowna.txt_to_date(TextBox3.Text) & "' where  nrd='" + _nrd + "' and kierowca='" + _
                    glowna.format_utf(ComboBox3.Text) + "' and data='" + glowna.txt_to_date(_data_poprz) + "' limit 1; "
                    glowna.myCommand.CommandText = glowna.sql
                    ' ExecuteScalar only runs the statement here; its result is discarded.
                    glowna.myCommand.ExecuteScalar()
                Else
                    'sprobuje jeszcze raz
                    _nrd = ""
                    ' This looks for a record of the same driver on the previous record's day
                    ' whose data2 is an empty string, a zero date or NULL. It covers the case
                    ' where several records share that day and the one read first was already
                    ' closed.
                    glowna.sql = "select * from zt where kierowca='" + glowna.format_utf(ComboBox3.Text) + "' and data='" + glowna.txt_to_date(_data_poprz) + "' and (data2='' or data2='0000-00-00' or data2 is null) limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    glowna.myReader = glowna.myCommand.ExecuteReader()
                    Do While glowna.myReader.Read
                        _nrd = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nrd")))
                    Loop
                    glowna.myReader.Close()

                    ' When no open record exists on that day, nothing is closed.
                    If (Len(_nrd) > 0) Then
                        glowna.sql = "update zt set data2='" + glowna.txt_to_date(TextBox3.Text) & "' where  nrd='" + _nrd + "' and kierowca='" + _
                         glowna.format_utf(ComboBox3.Text) + "' and data='" + glowna.txt_to_date(_data_poprz) + "' limit 1; "
                        glowna.myCommand.CommandText = glowna.sql
                        glowna.myCommand.ExecuteScalar()
                    End If
                End If
            End If

            ' This rewrites the whole record. Most texts are built into the SQL through
            ' format_utf. The payment term, amounts, currency and number are passed as parameters.
            ' data_zal gets the same date as data, zap is set to 2, and x takes the status held in
            ' grid cell 5. The row is found by nrd = TextBox2 and by the date in grid cell 0,
            ' which still holds the date from before the edit. That lets a changed TextBox3 date
            ' still find its row.
            glowna.sql = "update zt " & _
            "set data='" + glowna.txt_to_date(TextBox3.Text) & "', data2='" + glowna.txt_to_date(TextBox4.Text) & _
            "', kierowca='" + glowna.format_utf(ComboBox3.Text) & _
            "', nr_rej1='" + glowna.format_utf(TextBox6.Text) & _
            "', nr_rej2='" + glowna.format_utf(TextBox7.Text) & _
            "', nip_kraj='" + glowna.format_utf(TextBox16.Text) & _
            "', regon='" + glowna.format_utf(TextBox17.Text) & _
            "', odb='" + glowna.format_utf(TextBox11.Text) & _
            "', nodb='" + glowna.format_utf(ComboBox2.Text) & _
            "', nodb1='" + glowna.format_utf(TextBox12.Text) & _
            "', uodb='" + glowna.format_utf(TextBox13.Text) & _
            "', kodb='" + glowna.format_utf(TextBox14.Text) & _
            "', modb='" + glowna.format_utf(TextBox15.Text) & _
            "', spz='" + ComboBox1.SelectedItem & _
             "', tez=@tez" & _
             ", zap='2" & _
            "', data_zal='" + glowna.txt_to_date(TextBox3.Text) & _
            "', nip_kraj_zal1='" + glowna.format_utf(TextBox21.Text) & _
            "', kraj_zal1='" + glowna.format_utf(TextBox22.Text) & _
             "', kod_zal1='" + glowna.format_utf(TextBox23.Text) & _
             "', miejscowosc_zal1='" + glowna.format_utf(TextBox24.Text) & _
             "', waga_zal1='" + glowna.format_utf(TextBox25.Text) & _
             "', nip_kraj_zal2='" + glowna.format_utf(TextBox26.Text) & _
            "', kraj_zal2='" + glowna.format_utf(TextBox27.Text) & _
            "', kod_zal2='" + glowna.format_utf(TextBox28.Text) & _
             "', miejscowosc_zal2='" + glowna.format_utf(TextBox29.Text) & _
             "', nip_kraj2_zal1='" + glowna.format_utf(TextBox31.Text) & _
            "', kraj2_zal1='" + glowna.format_utf(TextBox32.Text) & _
            "', kod2_zal1='" + glowna.format_utf(TextBox33.Text) & _
             "', miejscowosc2_zal1='" + glowna.format_utf(TextBox34.Text) & _
             "', waga2_zal1='" + glowna.format_utf(TextBox35.Text) & _
             "', nip_kraj2_zal2='" + glowna.format_utf(TextBox36.Text) & _
            "', kraj2_zal2='" + glowna.format_utf(TextBox37.Text) & _
            "', kod2_zal2='" + glowna.format_utf(TextBox38.Text) & _
             "', miejscowosc2_zal2='" + glowna.format_utf(TextBox39.Text) & _
             "', nip_kraj3_zal1='" + glowna.format_utf(TextBox41.Text) & _
            "', kraj3_zal1='" + glowna.format_utf(TextBox42.Text) & _
            "', kod3_zal1='" + glowna.format_utf(TextBox43.Text) & _
             "', miejscowosc3_zal1='" + glowna.format_utf(TextBox44.Text) & _
             "', waga3_zal1='" + glowna.format_utf(TextBox45.Text) & _
             "', nip_kraj3_zal2='" + glowna.format_utf(TextBox46.Text) & _
            "', kraj3_zal2='" + glowna.format_utf(TextBox47.Text) & _
            "', kod3_zal2='" + glowna.format_utf(TextBox48.Text) & _
             "', miejscowosc3_zal2='" + glowna.format_utf(TextBox49.Text) & _
             "', uwagi1='" + glowna.format_utf(TextBox51.Text) & _
             "', uwagi2='" + glowna.format_utf(TextBox52.Text) & _
             "', fracht=@fracht" & _
             ", fracht_km=@fracht_km" & _
             ", podjazd=@podjazd" & _
             ", waluta=@waluta" & _
             ", fv_nrd='" + glowna.format_utf(TextBox58.Text) & _
              "', x='" + DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(5).Value & _
              "', operator='" + glowna.userid & _
           "', r_data='" + Format((Now), "yyyy-MM-dd") & _
           "', r_czas='" + _czas & _
            "' where rd='zt' and nrd=@nrd and data='" + _
            glowna.txt_to_date(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value) + "' limit 1; "

            glowna.myCommand.CommandText = glowna.sql
            ' kwoty_parametry clears all parameters first, so @waluta and @nrd must be added after
            ' it; added before, they would be lost.
            kwoty_parametry(_tez, _fracht_km, _podjazd)
            glowna.myCommand.Parameters.AddWithValue("@waluta", TextBox56.Text)
            glowna.myCommand.Parameters.AddWithValue("@nrd", TextBox2.Text)
            glowna.myCommand.ExecuteScalar()
            ' The parameters are removed so later commands on the shared glowna.myCommand do not
            ' carry them.
            glowna.myCommand.Parameters.Clear()

            ' The current grid row is updated in place from the form. The cells follow the layout
            ' the search fills: date, odb, loading country and town, unloading country and town,
            ' freight and Numer. Freight is copied as typed, without the search's two-decimal
            ' format.
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value = TextBox3.Text
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value = TextBox11.Text
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value = TextBox21.Text & " " & TextBox24.Text
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(3).Value = TextBox26.Text & " " & TextBox29.Text
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(4).Value = TextBox53.Text
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("Numer").Value = TextBox2.Text
            ' The save date, time and operator labels are shown only when glowna.userid equals 1.
            If glowna.userid = 1 Then
                Label14.Visible = True
                Label15.Visible = True
                Label14.Text = Format((Now), "dd.MM.yyyy")
                Label15.Text = _czas
                Label16.Text = glowna.userid
            End If


        End If

        If tryb = "dopisanie" Then
            Dim _tez, _fracht_km, _nrd, _data2_poprz, _podjazd, _data_poprz, _nrd1, _rok1 As String
            Dim _rok, _rok2 As Integer

            _tez = "0"
            If Len(TextBox57.Text) > 0 Then _tez = TextBox57.Text Else TextBox57.Text = "0"
            _fracht_km = TextBox54.Text
            If Len(_fracht_km) = 0 Then _fracht_km = "0"
            _podjazd = TextBox55.Text
            If Len(_podjazd) = 0 Then _podjazd = "0"

            ' The next number is the largest numeric nrd plus one among records in the year given
            ' by characters 7 to 10 of TextBox3. For example, nrd 1 to 17 in that year gives 18.
            ' With no rows, max is NULL, Convert.ToString turns it into "" and the next line makes
            ' it "1".
            glowna.sql = "SELECT max(cast(nrd as unsigned)+1) FROM zt WHERE  date_format(data,'%Y')='" & Mid(TextBox3.Text, 7, 4) & "' "
            glowna.myCommand.CommandText = glowna.sql
            _nrd1 = Convert.ToString(glowna.myCommand.ExecuteScalar)

            If Len(_nrd1) = 0 Then _nrd1 = "1"

            ' This is the latest year stored in any record. When the table is empty, the current
            ' year is used.
            glowna.sql = "select max(date_format(data,'%Y')) from zt;"
            glowna.myCommand.CommandText = glowna.sql
            _rok1 = Convert.ToString(glowna.myCommand.ExecuteScalar)
            _rok = Convert.ToInt16(Format((Now), "yyyy"))
            If Len(_rok1) > 0 Then _rok = Convert.ToInt16(_rok1)

            ' CInt needs digits at characters 7 to 10 of TextBox3. An empty or non-numeric slice
            ' throws here before anything is written.
            _rok2 = CInt(Mid(TextBox3.Text, 7, 4))
            ' A year later than the latest stored year also restarts the numbering at 1.
            If _rok2 > _rok Then _nrd1 = ""


            If Len(_nrd1) = 0 Then _nrd1 = "1"

            ' The number is shown in TextBox2 and then inserted as nrd from that box.
            TextBox2.Text = _nrd1

            _nrd = "" : _data_poprz = "" : _data2_poprz = ""

            ' Closing the driver's previous open record works exactly as in the edit branch: first
            ' the latest earlier record, then an open one on the same day.
            glowna.sql = "select * from zt where kierowca='" + glowna.format_utf(ComboBox3.Text) + "' and data<'" + glowna.txt_to_date(TextBox3.Text) + "' order by data desc limit 1 ;"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myReader = glowna.myCommand.ExecuteReader()
            Do While glowna.myReader.Read
                _nrd = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nrd")))
                Try
                    Dim _dat As MySql.Data.Types.MySqlDateTime
                    _dat = glowna.myReader.GetMySqlDateTime("data")
                    _data_poprz = Format(_dat.GetDateTime, "dd.MM.yyyy")
                Catch ex As Exception
                End Try
                Try
                    Dim _dat As MySql.Data.Types.MySqlDateTime
                    _dat = glowna.myReader.GetMySqlDateTime("data2")
                    _data2_poprz = Format(_dat.GetDateTime, "dd.MM.yyyy")
                Catch ex As Exception
                End Try

            Loop
            glowna.myReader.Close()


            ' These are the same three outcomes as in the edit branch. The previous trip's end
            ' date becomes this record's start date.
            If (Len(_data_poprz) > 0) Then  'sa wczesniejsze wpisy
                If (Len(_data2_poprz) = 0) Then        'jezeli jest wczesniejszy bez daty konca
                    glowna.sql = "update zt set data2='" + glowna.txt_to_date(TextBox3.Text) & "' where  nrd='" + _nrd + "' and kierowca='" + _
                    glowna.format_utf(ComboBox3.Text) + "' and data='" + glowna.txt_to_date(_data_poprz) + "' limit 1; "
                    glowna.myCommand.CommandText = glowna.sql
                    glowna.myCommand.ExecuteScalar()
                Else
                    'sprobuje jeszcze raz
                    _nrd = ""
                    glowna.sql = "select * from zt where kierowca='" + glowna.format_utf(ComboBox3.Text) + "' and data='" + glowna.txt_to_date(_data_poprz) + "' and (data2='' or data2='0000-00-00' or data2 is null) limit 1;"
                    glowna.myCommand.CommandText = glowna.sql
                    glowna.myReader = glowna.myCommand.ExecuteReader()
                    Do While glowna.myReader.Read
                        _nrd = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nrd")))
                    Loop
                    glowna.myReader.Close()

                    If (Len(_nrd) > 0) Then
                        glowna.sql = "update zt set data2='" + glowna.txt_to_date(TextBox3.Text) & "' where  nrd='" + _nrd + "' and kierowca='" + _
                         glowna.format_utf(ComboBox3.Text) + "' and data='" + glowna.txt_to_date(_data_poprz) + "' limit 1; "
                        glowna.myCommand.CommandText = glowna.sql
                        glowna.myCommand.ExecuteScalar()
                    End If
                End If
            End If
            ' The column list and the values are matched by position, so any column added or moved
            ' must be moved in both. data, data_zal and data_roz all get the TextBox3 date. x,
            ' r_data and r_czas start as empty strings. The currency is built into the text here,
            ' while the edit branch passes it as @waluta.
            glowna.sql = "insert into zt " & _
            "(rd,nrd,data,data2,kierowca,nr_rej1,nr_rej2,nip_kraj,regon,odb,nodb,nodb1,uodb,kodb,modb,data_zal,kod_zal1,miejscowosc_zal1,waga_zal1,nip_kraj_zal1,kraj_zal1,kod2_zal1,miejscowosc2_zal1,waga2_zal1,nip_kraj2_zal1,kraj2_zal1,kod3_zal1,miejscowosc3_zal1,waga3_zal1,nip_kraj3_zal1,kraj3_zal1,data_roz,kod_zal2,miejscowosc_zal2,nip_kraj_zal2,kraj_zal2,kod2_zal2,miejscowosc2_zal2,nip_kraj2_zal2,kraj2_zal2,kod3_zal2,miejscowosc3_zal2,nip_kraj3_zal2,kraj3_zal2,uwagi1,uwagi2,fracht,fracht_km,podjazd,waluta,fv_nrd,spz,tez,operator,x,r_data,r_czas) values " & _
            "('ZT','" + glowna.format_utf(TextBox2.Text) & "','" + _
            glowna.txt_to_date(TextBox3.Text) & "','" + glowna.txt_to_date(TextBox4.Text) & "','" + _
             glowna.format_utf(ComboBox3.Text) & "','" + _
            glowna.format_utf(TextBox6.Text) & "','" + glowna.format_utf(TextBox7.Text) & "','" + _
            glowna.format_utf(TextBox16.Text) & "','" + glowna.format_utf(TextBox17.Text) & "','" + _
            glowna.format_utf(TextBox11.Text) & "','" + glowna.format_utf(ComboBox2.Text) & "','" + _
            glowna.format_utf(TextBox12.Text) & "','" + _
             glowna.format_utf(TextBox13.Text) & "','" + glowna.format_utf(TextBox14.Text) & "','" + _
              glowna.format_utf(TextBox15.Text) & "','" + _
            glowna.txt_to_date(TextBox3.Text) & "','" + glowna.format_utf(TextBox23.Text) & "','" + glowna.format_utf(TextBox24.Text) & "','" + glowna.format_utf(TextBox25.Text) & "','" + _
            glowna.format_utf(TextBox21.Text) & "','" + glowna.format_utf(TextBox22.Text) & "','" + _
             glowna.format_utf(TextBox33.Text) & "','" + glowna.format_utf(TextBox34.Text) & "','" + glowna.format_utf(TextBox35.Text) & "','" + _
            glowna.format_utf(TextBox31.Text) & "','" + glowna.format_utf(TextBox32.Text) & "','" + _
             glowna.format_utf(TextBox43.Text) & "','" + glowna.format_utf(TextBox44.Text) & "','" + glowna.format_utf(TextBox45.Text) & "','" + _
            glowna.format_utf(TextBox41.Text) & "','" + glowna.format_utf(TextBox42.Text) & "','" + _
            glowna.txt_to_date(TextBox3.Text) & "','" + glowna.format_utf(TextBox28.Text) & "','" + _
            glowna.format_utf(TextBox29.Text) & "','" + _
             glowna.format_utf(TextBox26.Text) & "','" + glowna.format_utf(TextBox27.Text) & "','" + _
              glowna.format_utf(TextBox38.Text) & "','" + _
            glowna.format_utf(TextBox39.Text) & "','" + glowna.format_utf(TextBox36.Text) & "','" + _
            glowna.format_utf(TextBox37.Text) & "','" + glowna.format_utf(TextBox48.Text) & "','" + _
            glowna.format_utf(TextBox49.Text) & "','" + glowna.format_utf(TextBox46.Text) & "','" + _
            glowna.format_utf(TextBox47.Text) & "','" + glowna.format_utf(TextBox51.Text) & "','" + _
            glowna.format_utf(TextBox52.Text) & "'," + _
            "@fracht,@fracht_km,@podjazd,'" + _
            glowna.format_utf(TextBox56.Text) & "','" + glowna.format_utf(TextBox58.Text) & "','" + _
             ComboBox1.SelectedItem & "',@tez,'" + glowna.userid & "','','','');"


            glowna.myCommand.CommandText = glowna.sql
            ' CommandText is set before the parameters are added. kwoty_parametry supplies
            ' @fracht, @fracht_km, @podjazd and @tez for this insert.
            kwoty_parametry(_tez, _fracht_km, _podjazd)
            glowna.myCommand.ExecuteScalar()
            glowna.myCommand.Parameters.Clear()

            ' The new record is written into whichever grid row is current, with the same cells as
            ' after an edit.
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value = TextBox3.Text
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value = TextBox11.Text
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value = TextBox21.Text & " " & TextBox24.Text
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(3).Value = TextBox26.Text & " " & TextBox29.Text
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(4).Value = TextBox53.Text
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("Numer").Value = TextBox2.Text
            ToolStripLabel10.Text = Convert.ToString(Convert.ToInt32(ToolStripLabel10.Text) + 1)
            Label16.Text = glowna.userid

        End If
        ' Each filled field adds an " and ..." clause, and each empty one adds a single space, so
        ' the query stays valid with any mix. For example, only ComboBox3 = "AB" gives where
        ' rd='ZT' and kierowca like 'AB%'. Some values are built into the text, and the rest use
        ' @names that szukanie_parametry supplies.
        If (tryb = "szukanie") Then
            Dim _data, _data2, _kierowca, _nip_kraj, _regon, _fracht, _nr_rej1, _nr_rej2, _odb, _kodb, _uodb, _modb, _nodb, _nodb1, _nip_zal1, _kraj_zal1, _kod_zal1, _miejsc_zal1, _waga_zal1, _fracht_km As String
            Dim _nip2_zal1, _kraj2_zal1, _kod2_zal1, _miejsc2_zal1, _waga2_zal1 As String
            Dim _nip3_zal1, _kraj3_zal1, _kod3_zal1, _miejsc3_zal1, _waga3_zal1 As String
            Dim _nip_zal2, _kraj_zal2, _kod_zal2, _miejsc_zal2 As String
            Dim _nip2_zal2, _kraj2_zal2, _kod2_zal2, _miejsc2_zal2 As String
            Dim _nip3_zal2, _kraj3_zal2, _kod3_zal2, _miejsc3_zal2 As String
            Dim _uwagi1, _uwagi2, _waluta, _spz, _tez, _fv_nrd, _status As String
            Dim _zl As Integer

            ' Dates match exactly, while every other filter matches the start of its column.
            _data = " " : If Len(TextBox3.Text) > 0 Then _data = " and data= '" + glowna.txt_to_date(TextBox3.Text) + "' "
            _data2 = " " : If Len(TextBox4.Text) > 0 Then _data2 = " and data2= '" + glowna.txt_to_date(TextBox4.Text) + "' "
            _kierowca = " " : If Len(ComboBox3.Text) > 0 Then _kierowca = " and kierowca like '" + glowna.format_utf(ComboBox3.Text) + "%' "


            ' Each @name used in a clause needs a same-named entry in szukanie_parametry's kolumny
            ' list, or the command lacks that parameter.
            _nr_rej1 = " " : If Len(TextBox6.Text) > 0 Then _nr_rej1 = " and nr_rej1 like @nr_rej1 "
            _nr_rej2 = " " : If Len(TextBox7.Text) > 0 Then _nr_rej2 = " and nr_rej2 like @nr_rej2 "

            _odb = " " : If Len(TextBox11.Text) > 0 Then _odb = " and odb like '" + glowna.format_utf(TextBox11.Text) + "%' "
            _nodb = " " : If Len(ComboBox2.Text) > 0 Then _nodb = " and nodb like '" + glowna.format_utf(ComboBox2.Text) + "%' "
            _nodb1 = " " : If Len(TextBox12.Text) > 0 Then _nodb1 = " and nodb1 like '" + glowna.format_utf(TextBox12.Text) + "%' "
            _uodb = " " : If Len(TextBox13.Text) > 0 Then _uodb = " and uodb like '" + glowna.format_utf(TextBox13.Text) + "%' "
            _kodb = " " : If Len(TextBox14.Text) > 0 Then _kodb = " and kodb like '" + glowna.format_utf(TextBox14.Text) + "%' "
            _modb = " " : If Len(TextBox15.Text) > 0 Then _modb = " and modb like '" + glowna.format_utf(TextBox15.Text) + "%' "
            _nip_kraj = " " : If Len(TextBox16.Text) > 0 Then _nip_kraj = " and nip_kraj like @nip_kraj "
            _regon = " " : If Len(TextBox17.Text) > 0 Then _regon = " and regon like @regon "

            _nip_zal1 = " " : If Len(TextBox21.Text) > 0 Then _nip_zal1 = " and nip_kraj_zal1 like @nip_kraj_zal1 "
            _kraj_zal1 = " " : If Len(TextBox22.Text) > 0 Then _kraj_zal1 = " and kraj_zal1 like @kraj_zal1 "
            _kod_zal1 = " " : If Len(TextBox23.Text) > 0 Then _kod_zal1 = " and kod_zal1 like @kod_zal1 "
            _miejsc_zal1 = " " : If Len(TextBox24.Text) > 0 Then _miejsc_zal1 = " and miejscowosc_zal1 like '" + glowna.format_utf(TextBox24.Text) + "%' "
            _waga_zal1 = " " : If Len(TextBox25.Text) > 0 Then _waga_zal1 = " and waga_zal1 like @waga_zal1 "
            _nip2_zal1 = " " : If Len(TextBox31.Text) > 0 Then _nip2_zal1 = " and nip_kraj2_zal1 like @nip_kraj2_zal1 "
            _kraj2_zal1 = " " : If Len(TextBox32.Text) > 0 Then _kraj2_zal1 = " and kraj2_zal1 like @kraj2_zal1 "
            _kod2_zal1 = " " : If Len(TextBox33.Text) > 0 Then _kod2_zal1 = " and kod2_zal1 like @kod2_zal1 "
            _miejsc2_zal1 = " " : If Len(TextBox34.Text) > 0 Then _miejsc2_zal1 = " and miejscowosc2_zal1 like '" + glowna.format_utf(TextBox34.Text) + "%' "
            _waga2_zal1 = " " : If Len(TextBox35.Text) > 0 Then _waga2_zal1 = " and waga2_zal1 like @waga2_zal1 "
            _nip3_zal1 = " " : If Len(TextBox41.Text) > 0 Then _nip3_zal1 = " and nip_kraj3_zal1 like @nip_kraj3_zal1 "
            _kraj3_zal1 = " " : If Len(TextBox42.Text) > 0 Then _kraj3_zal1 = " and kraj3_zal1 like @kraj3_zal1 "
            _kod3_zal1 = " " : If Len(TextBox43.Text) > 0 Then _kod3_zal1 = " and kod3_zal1 like @kod3_zal1 "
            _miejsc3_zal1 = " " : If Len(TextBox44.Text) > 0 Then _miejsc3_zal1 = " and miejscowosc3_zal1 like '" + glowna.format_utf(TextBox44.Text) + "%' "
            _waga3_zal1 = " " : If Len(TextBox45.Text) > 0 Then _waga3_zal1 = " and waga3_zal1 like @waga3_zal1 "

            _nip_zal2 = " " : If Len(TextBox26.Text) > 0 Then _nip_zal2 = " and nip_kraj_zal2 like @nip_kraj_zal2 "
            _kraj_zal2 = " " : If Len(TextBox27.Text) > 0 Then _kraj_zal2 = " and kraj_zal2 like @kraj_zal2 "
            _kod_zal2 = " " : If Len(TextBox28.Text) > 0 Then _kod_zal2 = " and kod_zal2 like @kod_zal2 "
            _miejsc_zal2 = " " : If Len(TextBox29.Text) > 0 Then _miejsc_zal2 = " and miejscowosc_zal2 like '" + glowna.format_utf(TextBox29.Text) + "%' "
            _nip2_zal2 = " " : If Len(TextBox36.Text) > 0 Then _nip2_zal2 = " and nip_kraj2_zal2 like @nip_kraj2_zal2 "
            _kraj2_zal2 = " " : If Len(TextBox37.Text) > 0 Then _kraj2_zal2 = " and kraj2_zal2 like @kraj2_zal2 "
            _kod2_zal2 = " " : If Len(TextBox38.Text) > 0 Then _kod2_zal2 = " and kod2_zal2 like @kod2_zal2 "
            _miejsc2_zal2 = " " : If Len(TextBox39.Text) > 0 Then _miejsc2_zal2 = " and miejscowosc2_zal2 like '" + glowna.format_utf(TextBox39.Text) + "%' "
            _nip3_zal2 = " " : If Len(TextBox46.Text) > 0 Then _nip3_zal2 = " and nip_kraj3_zal2 like @nip_kraj3_zal2 "
            _kraj3_zal2 = " " : If Len(TextBox47.Text) > 0 Then _kraj3_zal2 = " and kraj3_zal2 like @kraj3_zal2 "
            _kod3_zal2 = " " : If Len(TextBox48.Text) > 0 Then _kod3_zal2 = " and kod3_zal2 like @kod3_zal2 "
            _miejsc3_zal2 = " " : If Len(TextBox49.Text) > 0 Then _miejsc3_zal2 = " and miejscowosc3_zal2 like '" + glowna.format_utf(TextBox49.Text) + "%' "

            _uwagi1 = " " : If Len(TextBox51.Text) > 0 Then _uwagi1 = " and uwagi1 like '" + glowna.format_utf(TextBox51.Text) + "%' "
            _uwagi2 = " " : If Len(TextBox52.Text) > 0 Then _uwagi2 = " and uwagi2 like '" + glowna.format_utf(TextBox52.Text) + "%' "

            _fracht = " " : If Len(TextBox53.Text) > 0 Then _fracht = " and fracht like @fracht "
            _fracht_km = " " : If Len(TextBox54.Text) > 0 Then _fracht_km = " and fracht_km like @fracht_km "

            _waluta = " " : If Len(TextBox56.Text) > 0 Then _waluta = " and waluta like @waluta "
            _spz = " " : If Len(ComboBox1.Text) > 0 Then _spz = " and spz like @spz "
            _tez = " " : If Len(TextBox57.Text) > 0 Then _tez = " and tez like @tez "

            _fv_nrd = " " : If Len(TextBox58.Text) > 0 Then _fv_nrd = " and fv_nrd like @fv_nrd "
            ' The status box filters on column X through @x.
            _status = " " : If Len(status_box.Text) > 0 Then _status = " and X like @x "

            ' The matches are counted first so the grid can be sized before any row is read.
            glowna.sql = "select count(*) from zt where rd='ZT' " & _
            _data & _data2 & _kierowca & _nr_rej1 & _nr_rej2 & _
            _odb & _nodb & _nodb1 & _uodb & _kodb & _modb & _nip_kraj & _regon & _
            _nip_zal1 & _kraj_zal1 & _kod_zal1 & _miejsc_zal1 & _waga_zal1 & _
            _nip2_zal1 & _kraj2_zal1 & _kod2_zal1 & _miejsc2_zal1 & _waga2_zal1 & _
            _nip3_zal1 & _kraj3_zal1 & _kod3_zal1 & _miejsc3_zal1 & _waga3_zal1 & _
            _nip_zal2 & _kraj_zal2 & _kod_zal2 & _miejsc_zal2 & _
            _nip2_zal2 & _kraj2_zal2 & _kod2_zal2 & _miejsc2_zal2 & _
            _nip3_zal2 & _kraj3_zal2 & _kod3_zal2 & _miejsc3_zal2 & _
            _uwagi1 & _uwagi2 & _fracht & _fracht_km & _waluta & _spz & _tez & _fv_nrd & _status & " ;"

            glowna.myCommand.CommandText = glowna.sql
            ' Parameters must be present before each execution, so they are added here and again
            ' before the row query.
            szukanie_parametry()
            _zl = glowna.myCommand.ExecuteScalar
            Dim _k As Integer

            ' With no matches, the grid keeps its old rows and only the "Brak danych" dialog
            ' appears.
            If _zl > 0 Then

                ' After Rows.Clear, setting RowCount creates exactly _zl empty rows, which the
                ' loop fills by index _k.
                DataGridView1.Rows.Clear()
                DataGridView1.RowCount = _zl
                _k = 0
                glowna.sql = "select * from zt where rd='ZT' " & _
            _data & _data2 & _kierowca & _nr_rej1 & _nr_rej2 & _
            _odb & _nodb & _nodb1 & _uodb & _kodb & _modb & _nip_kraj & _regon & _
            _nip_zal1 & _kraj_zal1 & _kod_zal1 & _miejsc_zal1 & _waga_zal1 & _
            _nip2_zal1 & _kraj2_zal1 & _kod2_zal1 & _miejsc2_zal1 & _waga2_zal1 & _
            _nip3_zal1 & _kraj3_zal1 & _kod3_zal1 & _miejsc3_zal1 & _waga3_zal1 & _
            _nip_zal2 & _kraj_zal2 & _kod_zal2 & _miejsc_zal2 & _
            _nip2_zal2 & _kraj2_zal2 & _kod2_zal2 & _miejsc2_zal2 & _
            _nip3_zal2 & _kraj3_zal2 & _kod3_zal2 & _miejsc3_zal2 & _
            _uwagi1 & _uwagi2 & _fracht & _fracht_km & _waluta & _spz & _tez & _fv_nrd & _status & " order by data desc,cast(nrd as unsigned) desc ;"
                glowna.myCommand.CommandText = glowna.sql
                szukanie_parametry()
                glowna.myReader = glowna.myCommand.ExecuteReader()
                Try
                    ' The _k < _zl test stops reading if more rows arrive than were counted, which
                    ' would index past the grid. Fewer rows leave the trailing grid rows empty.
                    Do While _k < _zl AndAlso glowna.myReader.Read

                        Dim _dat As MySql.Data.Types.MySqlDateTime
                        _dat = glowna.myReader.GetMySqlDateTime("data")
                        ' Dates that MySqlDateTime marks invalid, such as a zero date, leave cell
                        ' 0 blank instead of throwing in GetDateTime.
                        If _dat.IsValidDateTime = True Then
                            DataGridView1.Rows(_k).Cells(0).Value = Format(glowna.myReader.GetMySqlDateTime("data").GetDateTime, "dd.MM.yyyy")
                        End If

                        DataGridView1.Rows(_k).Cells(1).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("odb")))
                        DataGridView1.Rows(_k).Cells(2).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj_zal1"))) & " " & Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc_zal1")))
                        DataGridView1.Rows(_k).Cells(3).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nip_kraj_zal2"))) & " " & Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("miejscowosc_zal2")))

                        _fracht = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("fracht")))
                        ' Numeric freight is shown with two decimals, so 12.5 appears as 12.50
                        ' with the culture's decimal separator. Other text is shown unchanged.
                        If IsNumeric(_fracht) Then
                            DataGridView1.Rows(_k).Cells(4).Value = Format(Convert.ToDouble(_fracht), "0.00")
                        Else
                            DataGridView1.Rows(_k).Cells(4).Value = _fracht
                        End If
                        ' Cell 5 holds the status that the edit branch later writes back as x.
                        DataGridView1.Rows(_k).Cells(5).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("X")))
                        DataGridView1.Rows(_k).Cells("Numer").Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nrd")))
                        _k = _k + 1
                    Loop
                Finally
                    ' Finally closes the reader even if filling a row throws, which frees the
                    ' shared connection for the next command.
                    glowna.myReader.Close()
                End Try
            Else
                _okno_.Label1.Text = "Brak danych"
                _okno_.ShowDialog()
            End If
            glowna.myCommand.Parameters.Clear()

            ' The grid's selection handler is run by hand once the new rows and the cleared
            ' parameters are in place.
            DataGridView1_SelectionChanged(sender, e)

        End If
        ' The count label always ends up showing the grid's row count, whatever the mode.
        ToolStripLabel10.Text = DataGridView1.RowCount
        ' tryb is cleared, so another click only resets the checkboxes and the weight until a mode
        ' is chosen again.
        tryb = ""

        wylacz()
        DataGridView1.Focus()

    End Sub

    ''' <summary>
    ''' Parameters of the amounts that a saved order (edit or new) writes: the payment term, freight,
    ''' km and extra charge, as typed, with a comma decimal turned into a dot.
    ''' </summary>
    Private Sub kwoty_parametry(ByVal _tez As String, ByVal _fracht_km As String, ByVal _podjazd As String)
        ' Clearing first drops whatever the shared command held. Callers that need more parameters
        ' must add them after this call.
        glowna.myCommand.Parameters.Clear()
        ' The payment term goes in as typed, while the three amounts below pass through
        ' format_liczby.
        glowna.myCommand.Parameters.AddWithValue("@tez", _tez)
        ' Freight is read straight from TextBox53 rather than from an argument, so both branches
        ' always save what that box shows.
        glowna.myCommand.Parameters.AddWithValue("@fracht", glowna.format_liczby(TextBox53.Text))
        glowna.myCommand.Parameters.AddWithValue("@fracht_km", glowna.format_liczby(_fracht_km))
        glowna.myCommand.Parameters.AddWithValue("@podjazd", glowna.format_liczby(_podjazd))
    End Sub

    ''' <summary>
    ''' Parameters of the search (F7): each field's text followed by %, so that it matches the start
    ''' of its column. All are added, whether or not their clause is in the SQL, and again before
    ''' the row query, because filling the grid runs SelectionChanged, which clears them.
    ''' </summary>
    Private Sub szukanie_parametry()
        ' kolumny and pola are parallel arrays of 32 entries each: column i takes its value from
        ' control i. For example, TextBox23 = "00-" becomes @kod_zal1 = "00-%". Any entry added or
        ' moved must be moved in both arrays.
        Dim kolumny() As String = {"nr_rej1", "nr_rej2", "nip_kraj", "regon", "nip_kraj_zal1", "kraj_zal1", "kod_zal1", "waga_zal1",
            "nip_kraj2_zal1", "kraj2_zal1", "kod2_zal1", "waga2_zal1", "nip_kraj3_zal1", "kraj3_zal1", "kod3_zal1", "waga3_zal1",
            "nip_kraj_zal2", "kraj_zal2", "kod_zal2", "nip_kraj2_zal2", "kraj2_zal2", "kod2_zal2", "nip_kraj3_zal2", "kraj3_zal2", "kod3_zal2",
            "fracht", "fracht_km", "waluta", "spz", "tez", "fv_nrd", "x"}
        ' Typed as Control so that ComboBox1 and status_box can sit beside the text boxes, since
        ' only .Text is read.
        Dim pola() As Control = {TextBox6, TextBox7, TextBox16, TextBox17, TextBox21, TextBox22, TextBox23, TextBox25,
            TextBox31, TextBox32, TextBox33, TextBox35, TextBox41, TextBox42, TextBox43, TextBox45,
            TextBox26, TextBox27, TextBox28, TextBox36, TextBox37, TextBox38, TextBox46, TextBox47, TextBox48,
            TextBox53, TextBox54, TextBox56, ComboBox1, TextBox57, TextBox58, status_box}
        glowna.myCommand.Parameters.Clear()
        For i As Integer = 0 To kolumny.Length - 1
            ' Every parameter is added whether or not its clause is in the SQL. An empty field
            ' gives just "%", and no query uses it because its clause is then absent.
            glowna.myCommand.Parameters.AddWithValue("@" & kolumny(i), pola(i).Text & "%")
        Next
    End Sub

End Class
