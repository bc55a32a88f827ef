' A form that lists vehicle crews and shows the details of the selected one. When it is shown, it
' colours itself from the glowna colour strings, empties and refills the grids through the wstaw_
' calls, and puts the count of flota rows on ToolStripLabel1. Choosing a row in DataGridView4 runs
' up to three lookups, for the driver, the first vehicle and the second vehicle, and copies the
' results into text boxes. Choosing a row in DataGridView1 copies that row's cells without any
' query. Every query goes through the shared glowna.sql, glowna.myCommand and glowna.myReader, so
' each reader is closed before the next query reuses the command.
Partial Public Class kierowcy
    Inherits System.Windows.Forms.Form

    Friend WithEvents ComboBox61 As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lp4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox46 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lp2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lp3 As System.Windows.Forms.DataGridViewTextBoxColumn

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub kierowcy_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Each colour string is cut into three-character pieces at positions 1, 5 and 9, and VB
        ' converts each piece to an integer. For example, "010,020,030" gives 10, 20 and 30. Each
        ' piece must be between 0 and 255, or FromArgb throws an exception.
        Me.BackColor = Color.FromArgb(Mid(glowna.kolor1, 1, 3), Mid(glowna.kolor1, 5, 3), Mid(glowna.kolor1, 9, 3))

        ' The four panels share the kolor2 colour, the toolbar uses kolor3 and the selected rows
        ' of DataGridView1 use kolor4, all parsed the same way as kolor1.
        Panel6.BackColor = Color.FromArgb(Mid(glowna.kolor2, 1, 3), Mid(glowna.kolor2, 5, 3), Mid(glowna.kolor2, 9, 3))
        Panel4.BackColor = Color.FromArgb(Mid(glowna.kolor2, 1, 3), Mid(glowna.kolor2, 5, 3), Mid(glowna.kolor2, 9, 3))
        Panel2.BackColor = Color.FromArgb(Mid(glowna.kolor2, 1, 3), Mid(glowna.kolor2, 5, 3), Mid(glowna.kolor2, 9, 3))
        Panel3.BackColor = Color.FromArgb(Mid(glowna.kolor2, 1, 3), Mid(glowna.kolor2, 5, 3), Mid(glowna.kolor2, 9, 3))

        ToolStrip1.BackColor = Color.FromArgb(Mid(glowna.kolor3, 1, 3), Mid(glowna.kolor3, 5, 3), Mid(glowna.kolor3, 9, 3))

        DataGridView1.DefaultCellStyle.SelectionBackColor = Color.FromArgb(Mid(glowna.kolor4, 1, 3), Mid(glowna.kolor4, 5, 3), Mid(glowna.kolor4, 9, 3))


        TabPage1.Text = "Zestaw"
        TabPage2.Text = "Kierowca"
        TabPage3.Text = "Pojazd 1"
        TabPage4.Text = "Pojazd 2"
        ' The Zestaw tab is the one shown first.
        TabControl1.SelectedIndex = 0

        ' The grids are emptied before the wstaw_ calls below run.
        DataGridView1.Rows.Clear()

        DataGridView2.Rows.Clear()
        DataGridView3.Rows.Clear()
        DataGridView4.Rows.Clear()


        ' These four calls run before DataGridView4_SelectionChanged is called at the end of this
        ' method, which reads the current row of DataGridView4.
        wstaw_zestaw(sender, e)
        wstaw_kierowcow(sender, e)
        wstaw_nr_rej1(sender, e)
        wstaw_nr_rej2(sender, e)

        ' The command text is replaced, but parameters left from an earlier query are not cleared;
        ' this query uses none. ExecuteScalar returns the count as an object, which is converted
        ' to the label's text.
        glowna.sql = "select count(*) from flota ;"
        glowna.myCommand.CommandText = glowna.sql
        ToolStripLabel1.Text = glowna.myCommand.ExecuteScalar()


        ' Panel5 and RichTextBox1 start hidden, and every toolbar button and separator is made
        ' visible. Buttons 5 and 6 are relabelled with their shortcut keys.
        Panel5.Visible = False
        RichTextBox1.Visible = False
        ToolStripButton1.Visible = True
        ToolStripSeparator1.Visible = True
        ToolStripButton2.Visible = True
        ToolStripSeparator2.Visible = True
        ToolStripButton3.Visible = True
        ToolStripSeparator3.Visible = True
        ToolStripButton4.Visible = True
        ToolStripSeparator4.Visible = True
        ToolStripButton5.Visible = True
        ToolStripButton5.Text = "F9-Druk"
        ToolStripSeparator5.Visible = True
        ToolStripButton6.Visible = True
        ToolStripButton6.Text = "F12-Historia"

        ' The handler is called directly, so the detail boxes match whatever row of DataGridView4
        ' is current after loading. If the grid has no current row, the handler only runs wylacz
        ' and czysc.
        DataGridView4_SelectionChanged(sender, e)

        ' Focus goes to the crew grid, so keyboard navigation there changes the selection and
        ' reloads the details.
        DataGridView4.Select()


    End Sub


    Private Sub kierowcy_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' A single handler serves entering, clicking and double-clicking a cell, and selects the whole
    ''' row of that cell. A negative RowIndex, as for a header cell, is ignored.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter, DataGridView1.CellClick, DataGridView1.CellDoubleClick

        If e.RowIndex < 0 Then

        Else
            DataGridView1.Rows(e.RowIndex).Selected = True


        End If

    End Sub

    ''' <summary>
    ''' Works the same way as the DataGridView1 handler, for DataGridView2.
    ''' </summary>
    Private Sub DataGridView2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEnter, DataGridView2.CellClick, DataGridView2.CellDoubleClick

        If e.RowIndex < 0 Then

        Else
            DataGridView2.Rows(e.RowIndex).Selected = True


        End If

    End Sub
    ''' <summary>
    ''' Works the same way as the DataGridView1 handler, for DataGridView3.
    ''' </summary>
    Private Sub DataGridView3_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellEnter, DataGridView3.CellClick, DataGridView3.CellDoubleClick

        If e.RowIndex < 0 Then

        Else
            DataGridView3.Rows(e.RowIndex).Selected = True


        End If

    End Sub
    ''' <summary>
    ''' Works the same way for DataGridView4. Selecting the row here can raise
    ''' DataGridView4_SelectionChanged, which reloads the details.
    ''' </summary>
    Private Sub DataGridView4_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellEnter, DataGridView4.CellClick, DataGridView4.CellDoubleClick

        If e.RowIndex < 0 Then

        Else
            DataGridView4.Rows(e.RowIndex).Selected = True


        End If

    End Sub

    ''' <summary>
    ''' Cell 0 of the current row is the key for the kierowcy lookup by nazwisko, cell 1 the key for
    ''' pojazd1 by nr_rej1, and cell 2 the key for pojazd2 by nr_rej2. The three lookups run in that
    ''' order, each on the same command.
    ''' </summary>
    Private Sub DataGridView4_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView4.SelectionChanged

        ' This runs before the current-row check, so the previous crew's values are gone even when
        ' the grid is empty.
        wylacz()
        czysc()

        If DataGridView4.CurrentRow IsNot Nothing Then

            ComboBox61.Text = DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells(0).Value
            TextBox62.Text = DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells(1).Value
            TextBox63.Text = DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells(2).Value

            glowna.sql = "select * from kierowcy where nazwisko=@nazwisko ;"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.Parameters.Clear()
            ' The cell value is sent as a parameter, not pasted into the SQL text.
            glowna.myCommand.Parameters.AddWithValue("@nazwisko", DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells(0).Value)
            glowna.myReader = glowna.myCommand.ExecuteReader
            ' If several drivers share the surname, each row overwrites the boxes, so the last row
            ' read is the one shown. If no driver matches, the boxes keep whatever wylacz and
            ' czysc left in them.
            Do While glowna.myReader.Read
                TextBox64.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("dowod")))
                TextBox65.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("paszport")))
                ' A zero date (an empty date is saved as 0000-00-00) cannot be converted; its box is cleared.
                Try
                    TextBox66.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("badania")))
                Catch ex As Exception
                    TextBox66.Clear()
                End Try
                TextBox67.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("telefon")))

                TextBox68.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("uprawnienia")))
                ' Like badania above, a permissions date that cannot be converted leaves TextBox69
                ' empty instead of stopping the handler.
                Try
                    TextBox69.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("uprawnienia_data")))
                Catch ex As Exception
                    TextBox69.Clear()
                End Try

            Loop
            ' The reader must be closed, and the parameters cleared, before the next query below
            ' reuses glowna.myCommand to open another reader.
            glowna.myReader.Close()
            glowna.myCommand.Parameters.Clear()



            ' The first vehicle is found by the registration number in cell 1. Its dates are read
            ' without the Try blocks used for the driver's dates.
            glowna.sql = "select * from pojazd1 where nr_rej1=@nr_rej1 ;"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.Parameters.Clear()
            glowna.myCommand.Parameters.AddWithValue("@nr_rej1", DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells(1).Value)
            glowna.myReader = glowna.myCommand.ExecuteReader
            Do While glowna.myReader.Read
                TextBox70.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("euro")))
                TextBox71.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("vin")))

                TextBox73.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("waznosc_oc")))
                TextBox75.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("przeglad")))
                TextBox77.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("rodzaj_naczepy")))


            Loop
            glowna.myReader.Close()
            glowna.myCommand.Parameters.Clear()


            ' The second vehicle is found by the registration number in cell 2, in pojazd2, whose
            ' column names end in 2. As above, if more than one row matches, the last one read
            ' wins.
            glowna.sql = "select * from pojazd2 where nr_rej2=@nr_rej2 ;"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.Parameters.Clear()
            glowna.myCommand.Parameters.AddWithValue("@nr_rej2", DataGridView4.Rows(DataGridView4.CurrentRow.Index).Cells(2).Value)
            glowna.myReader = glowna.myCommand.ExecuteReader
            Do While glowna.myReader.Read
                TextBox72.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("vin2")))

                TextBox74.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("waznosc_oc2")))
                TextBox76.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("przeglad2")))
                TextBox78.Text = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("rodzaj_naczepy2")))

            Loop
            glowna.myReader.Close()
            glowna.myCommand.Parameters.Clear()

        End If


    End Sub

    ''' <summary>
    ''' Unlike the DataGridView4 handler, this one copies the values straight from the grid's own
    ''' cells and sends no query.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView1.SelectionChanged

        wylacz()

        czysc()

        If DataGridView1.CurrentRow IsNot Nothing Then

            ' Cells 0, 1 and 4 are read by position, so reordering the columns changes what lands
            ' in TextBox1, TextBox4 and TextBox6. The cells read by name need columns called
            ' paszport, badania, uprawnienia and uprawnienia_data in DataGridView1.
            TextBox1.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value
            TextBox4.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value
            TextBox5.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("paszport").Value
            TextBox5A.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("badania").Value
            TextBox6.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(4).Value
            TextBox8.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("uprawnienia").Value
            TextBox8A.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("uprawnienia_data").Value

        End If


    End Sub


End Class
