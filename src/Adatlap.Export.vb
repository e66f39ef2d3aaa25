' Builds a one-sheet Excel report from the data sheet form and saves it where the user chooses,
' using late-bound COM automation through Object variables. Button2_Click starts Excel, creates a
' workbook, sets up fixed column widths and borders, and writes bold captions in columns A and C
' with their values in B and D. Most pairs come from this form's controls, but the fuel figures
' come from Form1's default instance, and a secondary-fuel block is added only when a Form1 tab
' page shows a given caption. The grand total is computed from cells already written. Only a
' confirmed save leads to closing the workbook and releasing its COM wrappers.
Partial Public Class Adatlap
#Region "Export"


    ''' <summary>
    ''' Every property and method call on oXl, oBk and oSheet is resolved at run time, so a
    ''' misspelled member or a missing Excel installation fails only when the button is clicked. The
    ''' cell layout is hard-coded: rows 4 and 6 to 27 hold the form's fields, rows 6 to 23 of
    ''' columns C and D hold fuel and totals, and row 23 of column D depends on D21 and D22 being
    ''' filled first.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Dim oXl As Object
        Dim oBk As Object
        Dim oSheet As Object
        ' CreateObject with this ProgID starts a new Excel process, which stays hidden because
        ' Visible is never set here.
        oXl = CreateObject("Excel.Application")
        oBk = oXl.Workbooks.add
        oSheet = oBk.worksheets(1)
        ' Widths are in Excel character units and size the four columns that carry captions and
        ' values.
        oSheet.Columns("A:A").ColumnWidth = 25
        oSheet.Columns("B:B").ColumnWidth = 20
        oSheet.Columns("C:C").ColumnWidth = 17
        oSheet.Columns("D:D").ColumnWidth = 16
        ' Sets only the border weight on the title row; the two BorderAround calls below draw
        ' outlines around the single row 4 and the block from row 6 to 27, with arguments in
        ' Excel's LineStyle, Weight, ColorIndex, Color order.
        oSheet.range("A1:D1").Borders.Weight = 2
        oSheet.range("A4:D4").Borderaround(1, 2, 0, 0)
        oSheet.range("A6:D27").Borderaround(1, 2, 0, 0)
        oSheet.range("A1").font.bold = True
        oSheet.range("A1").font.size = 20
        oSheet.range("A1").HorizontalAlignment = 2
        ' The sheet title is the form's own caption, so whatever the form's window shows becomes
        ' the heading in A1.
        oSheet.range("A1").value = Me.Text

        oSheet.range("B2").font.bold = True
        oSheet.range("B2").font.size = 16
        oSheet.range("B2").HorizontalAlignment = 2
        oSheet.range("B2").value = Me.GroupBox1.Text

        oSheet.range("A4").font.bold = True
        oSheet.range("A4").value = Me.Label13.Text
        oSheet.range("B4").value = Me.TextBox5.Text
        oSheet.range("B4").HorizontalAlignment = 2

        oSheet.range("A6").font.bold = True
        oSheet.range("A6").value = Me.Label2.Text
        oSheet.range("B6").value = Me.TextBox1.Text
        oSheet.range("B6").HorizontalAlignment = 2

        oSheet.range("A7").font.bold = True
        oSheet.range("A7").value = Me.Label3.Text
        oSheet.range("B7").value = Me.TextBox2.Text
        oSheet.range("B7").HorizontalAlignment = 2

        oSheet.range("A8").font.bold = True
        oSheet.range("A8").value = Me.Label4.Text
        oSheet.range("B8").value = Me.TextBox3.Text
        oSheet.range("B8").HorizontalAlignment = 2

        oSheet.range("A9").font.bold = True
        oSheet.range("A9").value = Me.Label5.Text
        oSheet.range("B9").value = Me.TextBox4.Text
        oSheet.range("B9").HorizontalAlignment = 2

        oSheet.range("A10").font.bold = True
        oSheet.range("A10").value = Me.Label29.Text
        oSheet.range("B10").value = Me.TextBox6.Text
        ' Excel turns numeric-looking text into a number when it is assigned, and the "0" format
        ' then shows it without decimals, so an entry of 12.6 would display as 13. Only B10 and
        ' B11 get this format.
        oSheet.range("B10").NumberFormat = "0"
        oSheet.range("B10").HorizontalAlignment = 2

        oSheet.range("A11").font.bold = True
        oSheet.range("A11").value = Me.Label6.Text
        oSheet.range("B11").value = Me.TextBox7.Text
        oSheet.range("B11").NumberFormat = "0"
        oSheet.range("B11").HorizontalAlignment = 2

        oSheet.range("A12").font.bold = True
        oSheet.range("A12").value = Me.Label7.Text
        oSheet.range("B12").value = Me.TextBox8.Text
        oSheet.range("B12").HorizontalAlignment = 2

        oSheet.range("A13").font.bold = True
        oSheet.range("A13").VerticalAlignment = 2
        oSheet.range("A13").value = Me.Label8.Text
        oSheet.range("B13").value = Me.TextBox16.Text
        oSheet.range("B13").HorizontalAlignment = 2

        oSheet.range("A14").font.bold = True
        oSheet.range("A14").value = Me.Label9.Text
        oSheet.range("B14").value = Me.TextBox9.Text
        oSheet.range("B14").HorizontalAlignment = 2

        oSheet.range("A15").font.bold = True
        oSheet.range("A15").value = Me.Label21.Text
        oSheet.range("B15").value = Me.TextBox23.Text
        oSheet.range("B15").HorizontalAlignment = 2

        oSheet.range("A16").font.bold = True
        oSheet.range("A16").value = Me.Label10.Text
        oSheet.range("B16").value = Me.TextBox10.Text
        oSheet.range("B16").HorizontalAlignment = 2

        oSheet.range("A17").font.bold = True
        oSheet.range("A17").value = Me.Label15.Text
        oSheet.range("B17").value = Me.TextBox14.Text
        oSheet.range("B17").HorizontalAlignment = 2

        oSheet.range("A18").font.bold = True
        oSheet.range("A18").value = Me.Label16.Text
        oSheet.range("B18").value = Me.TextBox15.Text
        oSheet.range("B18").HorizontalAlignment = 2

        oSheet.range("A19").font.bold = True
        oSheet.range("A19").value = Me.Label22.Text
        oSheet.range("B19").value = Me.TextBox21.Text
        oSheet.range("B19").HorizontalAlignment = 2

        oSheet.range("A20").font.bold = True
        oSheet.range("A20").value = Me.Label11.Text
        oSheet.range("B20").value = Me.TextBox11.Text
        oSheet.range("B20").HorizontalAlignment = 2

        oSheet.range("A21").font.bold = True
        oSheet.range("A21").value = Me.Label12.Text
        oSheet.range("B21").value = Me.TextBox12.Text
        oSheet.range("B21").HorizontalAlignment = 2

        oSheet.range("A22").font.bold = True
        oSheet.range("A22").value = Me.Label23.Text
        oSheet.range("B22").value = Me.TextBox22.Text
        oSheet.range("B22").HorizontalAlignment = 2

        oSheet.range("A23").font.bold = True
        oSheet.range("A23").value = Me.Label14.Text
        oSheet.range("B23").value = Me.TextBox13.Text
        oSheet.range("B23").HorizontalAlignment = 2

        oSheet.range("A24").font.bold = True
        oSheet.range("A24").value = Me.Label17.Text
        oSheet.range("B24").value = Me.TextBox17.Text
        oSheet.range("B24").HorizontalAlignment = 2

        oSheet.range("A25").font.bold = True
        oSheet.range("A25").value = Me.Label18.Text
        oSheet.range("B25").value = Me.TextBox18.Text
        oSheet.range("B25").HorizontalAlignment = 2

        oSheet.range("A26").font.bold = True
        oSheet.range("A26").value = Me.Label19.Text
        oSheet.range("B26").value = Me.TextBox19.Text
        oSheet.range("B26").HorizontalAlignment = 2

        oSheet.range("A27").font.bold = True
        oSheet.range("A27").value = Me.Label20.Text
        oSheet.range("B27").value = Me.TextBox20.Text
        oSheet.range("B27").HorizontalAlignment = 2

        ' Column C and D rows 7 to 11 hold a second set of this form's fields beside the main
        ' list; row 6 of column C is written only by the branch below.
        oSheet.range("C7").font.bold = True
        oSheet.range("C7").value = Me.Label30.Text
        oSheet.range("D7").value = Me.TextBox24.Text
        oSheet.range("D7").HorizontalAlignment = 2

        oSheet.range("C8").font.bold = True
        oSheet.range("C8").value = Me.Label28.Text
        oSheet.range("D8").value = Me.TextBox25.Text
        oSheet.range("D8").HorizontalAlignment = 2

        oSheet.range("C9").font.bold = True
        oSheet.range("C9").value = Me.Label27.Text
        oSheet.range("D9").value = Me.TextBox26.Text
        oSheet.range("D9").HorizontalAlignment = 2

        oSheet.range("C10").font.bold = True
        oSheet.range("C10").value = Me.Label26.Text
        oSheet.range("D10").value = Me.TextBox27.Text
        oSheet.range("D10").HorizontalAlignment = 2

        oSheet.range("C11").font.bold = True
        oSheet.range("C11").value = Me.Label25.Text
        oSheet.range("D11").value = Me.TextBox28.Text
        oSheet.range("D11").HorizontalAlignment = 2

        ' The tab page is looked up by its key, so Form1 must have a page keyed Tankolás1. When
        ' its caption equals the given literal, rows 6 and 14 to 19 of columns C and D are filled
        ' with the primary and secondary fuel headings and five Form1 label/value pairs; otherwise
        ' those cells stay empty.
        If Form1.TabControl1.TabPages("Tankolás1").Text = "Tankolás > Autógáz" Then
            oSheet.range("C6").font.bold = True
            oSheet.range("C6").value = "Elsődleges üzemanyag"
            oSheet.range("C14").font.bold = True
            oSheet.range("C14").value = "Másodlagos üzemanyag"

            oSheet.range("C15").font.bold = True
            oSheet.range("C15").value = Form1.Label38.Text
            oSheet.range("D15").value = Form1.TextBox32.Text
            oSheet.range("D15").HorizontalAlignment = 2

            oSheet.range("C16").font.bold = True
            oSheet.range("C16").value = Form1.Label43.Text
            oSheet.range("D16").value = Form1.TextBox37.Text
            oSheet.range("D16").HorizontalAlignment = 2

            oSheet.range("C17").font.bold = True
            oSheet.range("C17").value = Form1.Label42.Text
            oSheet.range("D17").value = Form1.TextBox36.Text
            oSheet.range("D17").HorizontalAlignment = 2

            oSheet.range("C18").font.bold = True
            oSheet.range("C18").value = Form1.Label39.Text
            oSheet.range("D18").value = Form1.TextBox33.Text
            oSheet.range("D18").HorizontalAlignment = 2

            oSheet.range("C19").font.bold = True
            oSheet.range("C19").value = Form1.Label40.Text
            oSheet.range("D19").value = Form1.TextBox34.Text
            oSheet.range("D19").HorizontalAlignment = 2

        End If

        ' The fuel total in D21 is written on both branches, so the sum below always has it to
        ' read.
        oSheet.range("C21").font.bold = True
        oSheet.range("C21").value = "össz. üzemanyag"
        oSheet.range("D21").value = Form1.TextBox35.Text
        oSheet.range("D21").HorizontalAlignment = 2

        oSheet.range("C22").font.bold = True
        oSheet.range("C22").value = Me.Label24.Text
        oSheet.range("D22").value = Me.TextBox29.Text
        oSheet.range("D22").HorizontalAlignment = 2

        oSheet.range("C23").font.bold = True
        oSheet.range("C23").value = "ÖSSZESEN"
        ' Both cells are read back from the sheet, and Val takes the leading numeric part of each,
        ' ignoring spaces and giving 0 for text that does not start with a number. For example,
        ' "12 500" and "3000 Ft" give 12500 + 3000, and because + binds tighter than &, the cell
        ' receives the text "15500 Ft" rather than a number.
        oSheet.range("D23").value = Val(oSheet.range("D21").value) + Val(oSheet.range("D22").value) & " Ft"
        oSheet.range("D23").HorizontalAlignment = 2
        ' The Using block disposes the dialog on every path out of it, including the GoTo jumps.
        Using oSaveFileDialog1 As New SaveFileDialog
            With oSaveFileDialog1
                .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                .Title = "Adatok mentése..."
                .Filter = "Microsoft Excel Dokumentum (*.xls)|*.xls"
                .FilterIndex = 2
                ' The proposed name joins a Form1 field, a fixed marker and the current time down
                ' to the minute, so two exports within the same minute propose the same name.
                .FileName = Form1.TextBox46.Text & "_adatlap_" & Format(Now, "yyyy_MM_dd_HH_mm")
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' SaveAs receives the full path chosen in the dialog; the workbook is closed
                    ' only after it succeeds, so an exception here leaves it open in the hidden
                    ' Excel process.
                    oBk.saveas(oSaveFileDialog1.FileName)
                    oBk.close()
                    ' The release steps at felszabaditas run only after a save. Cancelling the dialog
                    ' jumps to vege instead.
                    GoTo felszabaditas
                End If
            End With
        End Using
        GoTo vege
felszabaditas:
        ' For COM objects this drops the runtime-callable wrappers for the workbook and sheet so
        ' Excel can free them; other objects have none to release.
        If System.Runtime.InteropServices.Marshal.IsComObject(oBk) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oBk)
        If System.Runtime.InteropServices.Marshal.IsComObject(oSheet) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oSheet)
        ' Clearing the variables and forcing a collection lets the runtime finalize any
        ' unreferenced wrappers, including the temporary ones created by chained calls such as
        ' range(...).font.
        oBk = Nothing
        oSheet = Nothing
        GC.Collect()
' End of the method, reached directly when the save dialog is cancelled.
vege:

    End Sub

#End Region


End Class
