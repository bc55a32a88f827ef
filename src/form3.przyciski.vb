' Handles the toolbar and grid events of a form that edits ZT entries in the zt table, using the
' shared SQL text and command on glowna. Adding a record inserts a blank row at the top of
' DataGridView1, fills the fields with defaults and the next number for the year, and sets tryb to
' "dopisanie". Editing only enables the fields and sets tryb to "edycja". Deleting asks for
' confirmation through _oknotn_ before it removes the database row and the grid row and lowers the
' count in ToolStripLabel10. A click on the grid discards the top row if its first cell is still
' empty.
Partial Public Class form3
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox57 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox53 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Set to "edycja" or "dopisanie" by the edit and add buttons once the input fields are ready.
    ''' </summary>
    Dim tryb As String

    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        If DataGridView1.RowCount > 0 Then
            ' Convert.ToString turns Nothing or DBNull into an empty string, so an unfilled row
            ' inserted at index 0 by ToolStripButton2 is dropped here.
            If Convert.ToString(DataGridView1.Rows(0).Cells(0).Value) = "" Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(0))
            End If
        End If
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        wlacz()
        TextBox3.Select()
        TextBox3.SelectionStart = 0
        TextBox3.SelectionLength = 0
        tryb = "edycja"
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim numer_dokumentu As String

        ' The new row goes at index 0 and becomes current, so CellMouseClick can find it and drop
        ' it while its first cell is still empty.
        DataGridView1.Rows.Insert(0)
        DataGridView1.Rows(0).Selected = True
        DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)
        czysc()
        wlacz()
        TextBox1.Text = "ZT"

        ' Takes the highest nrd of the current year, cast to a number, plus one: a maximum of 41
        ' gives 42. If the year has no rows, MAX returns NULL.
        glowna.sql = "SELECT max(cast(nrd as unsigned)+1) FROM zt WHERE  date_format(data,'%Y')='" & Format(Now, "yyyy") & "' "
        glowna.myCommand.CommandText = glowna.sql
        numer_dokumentu = Convert.ToString(glowna.myCommand.ExecuteScalar)

        ' Convert.ToString of DBNull gives an empty string, so the first record of a year gets
        ' number 1.
        If Len(numer_dokumentu) = 0 Then
            numer_dokumentu = "1"
        End If

        TextBox2.Text = numer_dokumentu
        TextBox4.Text = ""
        TextBox3.Text = Format(Now, "dd.MM.yyyy")
        TextBox53.Text = "0,00"

        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("P")
        ComboBox1.Items.Add("G")
        ComboBox1.Items.Add("B")
        ComboBox1.Items.Add("C")
        ComboBox1.Items.Add("T")
        ComboBox1.Items.Add("F")
        ComboBox1.Items.Add("K")
        ComboBox1.Items.Add("H")

        ' The first item is selected, then Text is overwritten with the configured default, which
        ' is an empty string when the setting is missing.
        ComboBox1.SelectedIndex = 0
        ComboBox1.Text = glowna.param.Read("Strona2", "DomyslnySposobZaplaty", "")

        TextBox57.Text = glowna.param.Read("Strona2", "DomyslnyTerminZaplaty", "")

        ComboBox3.Focus()
        tryb = "dopisanie"
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        _oknotn_.tn = "N"
        _oknotn_.Label1.Text = "Czy chcesz wykasować zlecenie ZT-" & TextBox2.Text
        _oknotn_.ShowDialog()

        If _oknotn_.taknie = "T" Then
            ' limit 1 keeps the delete to one row even if several rows share this nrd and date.
            ' The date comes from the first cell of the current grid row.
            glowna.sql = "delete from zt where nrd=@nrd and data=@data limit 1;"
            glowna.myCommand.CommandText = glowna.sql
            glowna.myCommand.Parameters.Clear()
            glowna.myCommand.Parameters.AddWithValue("@nrd", TextBox2.Text)
            glowna.myCommand.Parameters.AddWithValue("@data", glowna.txt_to_date(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value))
            Try
                glowna.myCommand.ExecuteNonQuery()
            Finally
                ' Parameters are cleared even when the delete fails, because myCommand is shared
                ' and later queries add their own.
                glowna.myCommand.Parameters.Clear()
            End Try

            DataGridView1.Rows.Remove(DataGridView1.CurrentRow)
            ' Convert.ToInt32 throws if the label text is not a whole number.
            ToolStripLabel10.Text = Convert.ToString(Convert.ToInt32(ToolStripLabel10.Text) - 1)
        End If
    End Sub


    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        _okno_.Label1.Text = "Przygotuj drukarke"
        _okno_.ShowDialog()

        Dim dokument As New Drawing.Printing.PrintDocument
        AddHandler dokument.PrintPage, AddressOf druk_dokumentu

        Dim drukarka As String = ""
        ' Walks the installed printers until one reports IsDefaultPrinter, then forces the loop to
        ' end. If none is the default, the last printer listed stays selected. If none is
        ' installed, the document keeps its initial settings.
        For licz As Integer = 0 To Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            dokument.PrinterSettings.PrinterName = Drawing.Printing.PrinterSettings.InstalledPrinters(licz).ToString
            If dokument.PrinterSettings.IsDefaultPrinter Then
                dokument.PrinterSettings.PrinterName = Drawing.Printing.PrinterSettings.InstalledPrinters(licz).ToString
                licz = Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            End If
        Next
        Try
            ' Print raises PrintPage, which druk_dokumentu handles. Errors are shown in a message
            ' box instead of being passed on.
            dokument.Print()
        Catch blad As Exception
            MessageBox.Show(blad.Message, "Błąd", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        ewidencja_f10.ShowDialog()
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        raport_kierowcow.ShowDialog()
    End Sub
End Class
