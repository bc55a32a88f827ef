' Loads the flota, kierowcy, pojazd1 and pojazd2 tables into DataGridView4, DataGridView1,
' DataGridView2 and DataGridView3, prints the lines of RichTextBox1 across pages, and gives a set
' of date text boxes overtype editing. Every query goes through the shared glowna.sql,
' glowna.myCommand and glowna.myReader, so each call replaces the previous command text, and a
' reader has to be closed before the next command runs on that connection. Each wstaw_ loader
' sizes its grid from count(*) first and then fills rows by index, keeping that count in an ile_
' field. Printing keeps its place between PrintPage calls in the form-level lp and yPosition.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports MySql.Data.Types
Imports System.Drawing.Printing

Partial Public Class kierowcy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Vertical drawing position on the current page. It goes back to 0 at the start of each page
    ''' and grows by 16 for each printed line.
    ''' </summary>
    Private yPosition As Single = 0

    ''' <summary>
    ''' PrintPage handler. It draws RichTextBox1 lines starting at index lp and advances lp once per
    ''' drawn line. When the page fills, it sets HasMorePages and returns, so the next call carries
    ''' on from the first undrawn line.
    ''' </summary>
    Private Sub druk_f9(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim PrintFont, myfont2 As Font
        Dim xpos As Single = 8.0
        Dim ypos As Single = 25.0
        yPosition = 0.0
        PrintFont = New Font("ConsoleH", 7.0)
        myfont2 = New Font("Courier New", 12)
        Dim myfont As Font = PrintFont
        Dim line_height As String = 16
        Dim tab_size As String = 19
        Dim line_count As Integer = RichTextBox1.Lines.Count
        Dim line As String
        ' The loop starts at lp, not 0, and line_num and lp move together. Nothing here sets lp
        ' back to zero, so it has to be set before the first page of a job.
        For line_num As Integer = lp To line_count - 1
            line = RichTextBox1.Lines(line_num)
            ' A blank line among the last two lines jumps past the page-full test, so trailing
            ' blanks never start an extra page on their own. They are still drawn below.
            If (lp = line_count - 2 Or lp = line_count - 1) And line = "" Then
                GoTo niezlicz_pustych_kupon
            End If
            ' The test runs before drawing. Each line adds 16, so after n lines yPosition is 16n.
            ' After 67 lines it is 1072, which passes; after 68 lines it is 1088, which exceeds
            ' 1080. A plain page therefore holds 68 lines.
            If yPosition > 1080 Then
                yPosition = 0.0
                e.HasMorePages = True
                PrintFont.Dispose()
                myfont2.Dispose()
                ' lp is not advanced for the line just read, so that line is printed first on the
                ' next page.
                Return
            Else
                e.HasMorePages = False
            End If
niezlicz_pustych_kupon:
            myfont = PrintFont
            ' A line starting with 13 underscores is first moved up 8, so its net advance is 8
            ' instead of 16 and it sits closer to the line above. Each such line lets a page hold
            ' more lines.
            If Mid(line, 1, 13) = "_____________" Then
                yPosition = yPosition - 8.0
            End If

            yPosition += line_height
            ' The line is drawn with the 7-point font at x = 8. The y value set at the start of
            ' the method is not used for placement.
            e.Graphics.DrawString(line, myfont, Brushes.Black, xpos, yPosition, New StringFormat())
            lp += 1
        Next

        '-----------------------
        ' do printowania
        ' all'a
        ' ResetTransform
        '-----------------------

        e.Graphics.ResetTransform()
        ' Both fonts are released on this path and also on the early page-break return.
        PrintFont.Dispose()
        myfont2.Dispose()
    End Sub
    Private Sub TabControl1_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.TabIndexChanged

    End Sub

    ''' <summary>
    ''' For tabs 0 to 3, this focuses the matching grid and reruns that grid's selection handler as
    ''' if the selection had changed. It then puts the row count of the matching table into
    ''' ToolStripLabel1. Any other index leaves everything as it was.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 0 Then
            DataGridView4.Focus()
            DataGridView4_SelectionChanged(sender, e)
            glowna.sql = "select count(*) from flota ;"
            glowna.myCommand.CommandText = glowna.sql
            ' ExecuteScalar returns the count as an object, and CStr turns it into the label text.
            ' This needs glowna.myReader to be closed already.
            ToolStripLabel1.Text = CStr(glowna.myCommand.ExecuteScalar())
        End If
        If TabControl1.SelectedIndex = 1 Then
            DataGridView1.Focus()
            DataGridView1_SelectionChanged(sender, e)
            glowna.sql = "select count(*) from kierowcy ;"
            glowna.myCommand.CommandText = glowna.sql
            ToolStripLabel1.Text = CStr(glowna.myCommand.ExecuteScalar())
        End If
        If TabControl1.SelectedIndex = 2 Then
            DataGridView2.Focus()
            DataGridView2_SelectionChanged(sender, e)
            glowna.sql = "select count(*) from pojazd1 ;"
            glowna.myCommand.CommandText = glowna.sql
            ToolStripLabel1.Text = CStr(glowna.myCommand.ExecuteScalar())
        End If
        If TabControl1.SelectedIndex = 3 Then
            DataGridView3.Focus()
            DataGridView3_SelectionChanged(sender, e)
            glowna.sql = "select count(*) from pojazd2 ;"
            glowna.myCommand.CommandText = glowna.sql
            ToolStripLabel1.Text = CStr(glowna.myCommand.ExecuteScalar())
        End If
    End Sub

    ''' <summary>
    ''' Fills DataGridView4 from flota sorted by nazwisko. It runs one count query and then one
    ''' query per row. The row count is copied into ile_zestawow.
    ''' </summary>
    Function wstaw_zestaw(ByVal sender As Object, ByVal e As Object)
        glowna.sql = "select count(*) from flota ;"
        glowna.myCommand.CommandText = glowna.sql
        Me.DataGridView4.RowCount = CInt(glowna.myCommand.ExecuteScalar())
        ile_zestawow = Me.DataGridView4.RowCount
        Dim Row As Integer

        If Me.DataGridView4.RowCount > 0 Then
            For Row = 0 To Me.DataGridView4.RowCount - 1
                ' Row is used as the offset of "limit Row,1". Row 0 gives "limit 0,1", which is
                ' the first row in nazwisko order, so grid row i holds the i-th sorted record.
                glowna.sql = "select * from flota order by nazwisko limit " & Row.ToString & ",1 ;"
                glowna.myCommand.CommandText = glowna.sql
                glowna.myReader = glowna.myCommand.ExecuteReader
                While glowna.myReader.Read
                    Me.DataGridView4.Rows(Row).Cells(0).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nazwisko")))
                    Me.DataGridView4.Rows(Row).Cells(1).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nr_rej1")))
                    Me.DataGridView4.Rows(Row).Cells(2).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nr_rej2")))
                    ' The hidden lp4 column keeps the record's lp value next to the visible
                    ' columns.
                    Me.DataGridView4.Rows(Row).Cells("lp4").Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("lp")))
                End While
                ' The reader is closed inside the loop because the next iteration opens a new
                ' reader on the same shared command.
                glowna.myReader.Close()
            Next
        End If
    End Function
    ''' <summary>
    ''' Fills DataGridView1 from kierowcy. It uses the same count-then-one-row-per-query pattern as
    ''' wstaw_zestaw and stores the count in ile_kierowcow. Text columns go through
    ''' Convert.ToString, so NULL becomes an empty cell. The two date columns are formatted as
    ''' dd.MM.yyyy.
    ''' </summary>
    Function wstaw_kierowcow(ByVal sender As Object, ByVal e As Object)
        glowna.sql = "select count(*) from kierowcy ;"
        glowna.myCommand.CommandText = glowna.sql
        Me.DataGridView1.RowCount = CInt(glowna.myCommand.ExecuteScalar())
        ile_kierowcow = Me.DataGridView1.RowCount
        Dim Row As Integer
        Dim myDateTime As MySqlDateTime
        If Me.DataGridView1.RowCount > 0 Then
            For Row = 0 To Me.DataGridView1.RowCount - 1
                glowna.sql = "select * from kierowcy order by nazwisko limit " & Row.ToString & ",1 ;"
                glowna.myCommand.CommandText = glowna.sql
                glowna.myReader = glowna.myCommand.ExecuteReader
                While glowna.myReader.Read
                    Me.DataGridView1.Rows(Row).Cells(0).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nazwisko")))
                    Me.DataGridView1.Rows(Row).Cells(1).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("dowod")))
                    ' Some cells are set by column index and others by column name. Changing the
                    ' grid's column order affects only the index-based ones.
                    Me.DataGridView1.Rows(Row).Cells("paszport").Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("paszport")))
                    ' If the date cannot be read or converted (null or zero), the error is
                    ' swallowed and the cell is cleared. Valid dates are shown as
                    ' day.month.four-digit year.
                    Try
                        myDateTime = glowna.myReader.GetMySqlDateTime("badania")
                        Me.DataGridView1.Rows(Row).Cells("badania").Value = Format(myDateTime.GetDateTime, "dd.MM.yyyy")
                    Catch ex As Exception
                        Me.DataGridView1.Rows(Row).Cells("badania").Value = ""
                    End Try

                    Me.DataGridView1.Rows(Row).Cells(4).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("telefon")))
                    ' The lpp cell keeps the record's lp value.
                    Me.DataGridView1.Rows(Row).Cells("lpp").Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("lp")))
                    Me.DataGridView1.Rows(Row).Cells("uprawnienia").Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("uprawnienia")))
                    Try
                        myDateTime = glowna.myReader.GetMySqlDateTime("uprawnienia_data")
                        Me.DataGridView1.Rows(Row).Cells("uprawnienia_data").Value = Format(myDateTime.GetDateTime, "dd.MM.yyyy")
                    Catch ex2 As Exception
                        Me.DataGridView1.Rows(Row).Cells("uprawnienia_data").Value = ""
                    End Try


                End While
                glowna.myReader.Close()
            Next
        End If
    End Function

    ''' <summary>
    ''' Fills DataGridView2 from pojazd1 sorted by nr_rej1 with a single reader. A running counter
    ''' picks the target row. The row count is stored in ile_pojazdow1.
    ''' </summary>
    Function wstaw_nr_rej1(ByVal sender As Object, ByVal e As Object)
        glowna.sql = "select count(*) from pojazd1;"
        glowna.myCommand.CommandText = glowna.sql
        DataGridView2.RowCount = CInt(glowna.myCommand.ExecuteScalar())
        ile_pojazdow1 = DataGridView2.RowCount
        If DataGridView2.RowCount > 0 Then
            glowna.sql = "select * from pojazd1 order by nr_rej1;"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myReader = glowna.myCommand.ExecuteReader
            ' licznik is declared as Object, so both the row lookup and licznik += 1 are
            ' late-bound.
            Dim licznik As Object = 0
            While glowna.myReader.Read
                DataGridView2.Rows(licznik).Cells(0).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nr_rej1")))
                DataGridView2.Rows(licznik).Cells(1).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("vin")))
                ' waznosc_oc and przeglad pass through Convert.ToString with no format, so they
                ' show in the default string form, not dd.MM.yyyy as in the driver grid.
                DataGridView2.Rows(licznik).Cells(2).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("waznosc_oc")))
                DataGridView2.Rows(licznik).Cells(3).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("przeglad")))
                DataGridView2.Rows(licznik).Cells(4).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("rodzaj_naczepy")))
                DataGridView2.Rows(licznik).Cells(5).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("euro")))
                DataGridView2.Rows(licznik).Cells(6).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("status")))
                ' The lp2 cell keeps the record's lp value.
                DataGridView2.Rows(licznik).Cells("lp2").Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("lp")))
                licznik += 1
            End While
            glowna.myReader.Close()
        End If
    End Function
    ''' <summary>
    ''' Same as wstaw_nr_rej1, but for pojazd2 into DataGridView3. The columns carry a 2 suffix, and
    ''' there is no euro column, so status goes to cell 5. The count is stored in ile_pojazdow2.
    ''' </summary>
    Function wstaw_nr_rej2(ByVal sender As Object, ByVal e As Object)
        glowna.sql = "select count(*) from pojazd2;"
        glowna.myCommand.CommandText = glowna.sql
        DataGridView3.RowCount = CInt(glowna.myCommand.ExecuteScalar())
        ile_pojazdow2 = DataGridView3.RowCount
        If DataGridView3.RowCount > 0 Then
            glowna.sql = "select * from pojazd2 order by nr_rej2;"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myReader = glowna.myCommand.ExecuteReader
            Dim licznik As Object = 0
            While glowna.myReader.Read
                DataGridView3.Rows(licznik).Cells(0).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("nr_rej2")))
                DataGridView3.Rows(licznik).Cells(1).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("vin2")))
                DataGridView3.Rows(licznik).Cells(2).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("waznosc_oc2")))
                DataGridView3.Rows(licznik).Cells(3).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("przeglad2")))
                DataGridView3.Rows(licznik).Cells(4).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("rodzaj_naczepy2")))
                DataGridView3.Rows(licznik).Cells(5).Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("status")))
                DataGridView3.Rows(licznik).Cells("lp3").Value = Convert.ToString(glowna.myReader.GetValue(glowna.myReader.GetOrdinal("lp")))
                licznik += 1
            End While
            glowna.myReader.Close()
        End If
    End Function
    ''' <summary>
    ''' Overtype for a full box: when the text is at MaxLength and nothing is selected, one
    ''' character after the caret is selected so the typed key replaces it. At the end of the text
    ''' there is nothing to select, and MaxLength blocks the key.
    ''' </summary>
    Private Sub TextBox5A_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5A.KeyPress
        If TextBox5A.Text.Length = TextBox5A.MaxLength And TextBox5A.SelectedText = "" Then
            TextBox5A.SelectionLength = 1
        End If
    End Sub
    Private Sub TextBox8A_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox8A.KeyPress
        If TextBox8A.Text.Length = TextBox8A.MaxLength And TextBox8A.SelectedText = "" Then
            TextBox8A.SelectionLength = 1
        End If
    End Sub
    Private Sub TextBox51_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox51.KeyPress
        If TextBox51.Text.Length = TextBox51.MaxLength And TextBox51.SelectedText = "" Then
            TextBox51.SelectionLength = 1
        End If
    End Sub
    Private Sub TextBox52_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox52.KeyPress
        If TextBox52.Text.Length = TextBox52.MaxLength And TextBox52.SelectedText = "" Then
            TextBox52.SelectionLength = 1
        End If
    End Sub
    ''' <summary>
    ''' After each key is released, the box and the key event are passed to glowna.txtbox_date.
    ''' </summary>
    Private Sub TextBox5A_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5A.KeyUp
        glowna.txtbox_date(Me.TextBox5A, e)
    End Sub
    Private Sub TextBox8A_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox8A.KeyUp
        glowna.txtbox_date(Me.TextBox8A, e)
    End Sub
    Private Sub TextBox51_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox51.KeyUp
        glowna.txtbox_date(Me.TextBox51, e)
    End Sub
    Private Sub TextBox52_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox52.KeyUp
        glowna.txtbox_date(Me.TextBox52, e)
    End Sub
    ''' <summary>
    ''' Same overtype rule as TextBox5A, applied to TextBox33.
    ''' </summary>
    Private Sub TextBox33_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox33.KeyPress
        If TextBox33.Text.Length = TextBox33.MaxLength And TextBox33.SelectedText = "" Then
            TextBox33.SelectionLength = 1
        End If
    End Sub
    Private Sub TextBox33_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox33.KeyUp
        glowna.txtbox_date(Me.TextBox33, e)
    End Sub
    ''' <summary>
    ''' Same overtype rule, applied to TextBox34.
    ''' </summary>
    Private Sub TextBox34_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox34.KeyPress
        If TextBox34.Text.Length = TextBox34.MaxLength And TextBox34.SelectedText = "" Then
            TextBox34.SelectionLength = 1
        End If
    End Sub
    Private Sub TextBox34_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox34.KeyUp
        glowna.txtbox_date(Me.TextBox34, e)
    End Sub
    ''' <summary>
    ''' Same overtype rule, applied to TextBox43.
    ''' </summary>
    Private Sub TextBox43_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox43.KeyPress
        If TextBox43.Text.Length = TextBox43.MaxLength And TextBox43.SelectedText = "" Then
            TextBox43.SelectionLength = 1
        End If
    End Sub
    ''' <summary>
    ''' As with the other date boxes, every KeyUp is handed to glowna.txtbox_date.
    ''' </summary>
    Private Sub TextBox43_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox43.KeyUp
        glowna.txtbox_date(Me.TextBox43, e)
    End Sub

End Class
