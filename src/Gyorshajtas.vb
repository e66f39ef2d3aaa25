' Speed-fine calculator form. Button1 reads a measured speed from TextBox1 and a limit from
' ComboBox1, writes the excess into TextBox2, and writes a fine amount into TextBox3. The amount
' comes from one of seven fixed bands, whose widths depend on which of three limit ranges applies.
' Every band threshold moves up by 2 when CheckBox1 is ticked. Below the first band it shows
' message boxes instead of a fine and clears the inputs, while CheckBox1 also swaps Label9's
' caption, the link label opens a window with an embedded text resource, and closing the form
' opens a new Form1.
Imports System.IO

Public Class Gyorshajtas

    ''' <summary>
    ''' After validation, three limit-range blocks run one after another: limit up to 50, 51 to 100,
    ''' and above 100. Each block has an unticked and a ticked variant. The range tests are mutually
    ''' exclusive for a given limit, so at most one block reacts to the selected limit.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Or evaluates both operands. Input is rejected when the speed text is not numeric or no
        ' limit is selected, and every field is reset before the warning so the user starts over.
        If Not IsNumeric(TextBox1.Text) Or ComboBox1.SelectedItem = Nothing Then
            ComboBox1.SelectedItem = Nothing
            TextBox1.Clear()
            TextBox2.Clear()
            TextBox3.Clear()
            MsgBox("Hiányos vagy helytelen adatok!", vbExclamation)
            Exit Sub
        End If

        ' Unticked mode measures thresholds from the limit itself. The ticked branch below repeats
        ' the same ladder with every bound raised by 2.
        If CheckBox1.Checked = False Then
            ' Val turns the selected item into a Double and the string literal is converted to a
            ' number for the comparison, so this is a numeric test for limits up to 50.
            If Val(ComboBox1.SelectedItem) < "51" Then
                ' Adding a string literal to the Double limit is numeric addition, and the speed
                ' text is converted to a number for the comparison. Both bounds are exclusive, so
                ' with whole-number speeds this band covers an excess of 16 to 25. The next bands
                ' step by 10 (26-35, 36-45 and so on) up to 66-75.
                If Val(ComboBox1.SelectedItem) + "26" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "15" < TextBox1.Text Then
                    TextBox3.Text = "30000"
                    ' TextBox2 gets the raw excess, speed minus limit, written back as text. It is
                    ' computed the same way in every band and in both modes, so the tolerance
                    ' changes only which band is chosen, not the excess shown.
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "36" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "25" < TextBox1.Text Then
                    TextBox3.Text = "45000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "46" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "35" < TextBox1.Text Then
                    TextBox3.Text = "60000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "56" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "45" < TextBox1.Text Then
                    TextBox3.Text = "90000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "66" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "55" < TextBox1.Text Then
                    TextBox3.Text = "130000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "76" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "65" < TextBox1.Text Then
                    TextBox3.Text = "200000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "75" < TextBox1.Text Then
                    TextBox3.Text = "300000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                Else
                    ' Reached for an excess of 15 or less with whole-number speeds, including
                    ' speeds at or below the limit. The two If lines are tested independently.
                    ' With limit 50, a speed of 50 gives the no-violation message, while 60
                    ' satisfies 50 < 60 < 66 and gives the sanctions list.
                    If Val(ComboBox1.SelectedItem) + 1 > Val(TextBox1.Text) Then MsgBox("Nincs szabályszegés!", vbExclamation)
                    If Val(ComboBox1.SelectedItem) + 16 > Val(TextBox1.Text) And Val(ComboBox1.SelectedItem) < Val(TextBox1.Text) Then MsgBox("Lehetséges szankciók:" & vbCrLf & "- Figyelmeztetés" & vbCrLf & "- Helyszíni bírság 3.000 - 20.000 Ft" & vbCrLf & "- Szabálysértési feljelentés", vbInformation)
                    ' No fine amount is written on this path, and inputs and outputs are cleared
                    ' after the messages.
                    ComboBox1.SelectedItem = Nothing
                    TextBox1.Clear()
                    TextBox2.Clear()
                    TextBox3.Clear()
                End If
            End If
        Else
            ' Ticked mode uses the same seven amounts with each bound raised by 2, so the first
            ' band is 17 < excess < 28 (18 to 27). Example: limit 50, speed 80 fails 78 > 80, then
            ' matches 77 < 80 < 88, giving 45000. TextBox2 still shows the unreduced excess of 30.
            If Val(ComboBox1.SelectedItem) < "51" Then
                If Val(ComboBox1.SelectedItem) + "28" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "17" < TextBox1.Text Then
                    TextBox3.Text = "30000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "38" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "27" < TextBox1.Text Then
                    TextBox3.Text = "45000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "48" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "37" < TextBox1.Text Then
                    TextBox3.Text = "60000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "58" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "47" < TextBox1.Text Then
                    TextBox3.Text = "90000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "68" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "57" < TextBox1.Text Then
                    TextBox3.Text = "130000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "78" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "67" < TextBox1.Text Then
                    TextBox3.Text = "200000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "77" < TextBox1.Text Then
                    TextBox3.Text = "300000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                Else
                    ' With the tolerance of 2, an excess of up to 2 counts as no violation and an
                    ' excess of 3 to 17 gets the sanctions list.
                    If Val(ComboBox1.SelectedItem) + 3 > Val(TextBox1.Text) Then MsgBox("Nincs szabályszegés!", vbExclamation)
                    If Val(ComboBox1.SelectedItem) + 18 > Val(TextBox1.Text) And Val(ComboBox1.SelectedItem) + 2 < Val(TextBox1.Text) Then MsgBox("Lehetséges szankciók:" & vbCrLf & "- Figyelmeztetés" & vbCrLf & "- Helyszíni bírság 3.000 - 20.000 Ft" & vbCrLf & "- Szabálysértési feljelentés", vbInformation)
                    ComboBox1.SelectedItem = Nothing
                    TextBox1.Clear()
                    TextBox2.Clear()
                    TextBox3.Clear()
                End If
            End If
        End If

        ' Second range, limits 51 to 100. It has the same structure, but each band is 15 wide, and
        ' both string bounds are converted to numbers for the range test.
        If CheckBox1.Checked = False Then
            If Val(ComboBox1.SelectedItem) > "50" And Val(ComboBox1.SelectedItem) < "101" Then
                ' Bands cover an excess of 16-30, 31-45, 46-60, 61-75, 76-90 and 91-105, then
                ' anything above 105. Example: limit 90, speed 130 fails 121 > 130, then matches
                ' 120 < 130 < 136, giving 45000 with excess 40.
                If Val(ComboBox1.SelectedItem) + "31" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "15" < TextBox1.Text Then
                    TextBox3.Text = "30000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "46" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "30" < TextBox1.Text Then
                    TextBox3.Text = "45000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "61" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "45" < TextBox1.Text Then
                    TextBox3.Text = "60000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "76" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "60" < TextBox1.Text Then
                    TextBox3.Text = "90000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "91" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "75" < TextBox1.Text Then
                    TextBox3.Text = "130000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "106" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "90" < TextBox1.Text Then
                    TextBox3.Text = "200000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "105" < TextBox1.Text Then
                    TextBox3.Text = "300000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                Else
                    ' Same messages as the first range: no violation at or below the limit, and
                    ' the sanctions list for an excess of 1 to 15.
                    If Val(ComboBox1.SelectedItem) + 1 > Val(TextBox1.Text) Then MsgBox("Nincs szabályszegés!", vbExclamation)
                    If Val(ComboBox1.SelectedItem) + 16 > Val(TextBox1.Text) And Val(ComboBox1.SelectedItem) < Val(TextBox1.Text) Then MsgBox("Lehetséges szankciók:" & vbCrLf & "- Figyelmeztetés" & vbCrLf & "- Helyszíni bírság 3.000 - 20.000 Ft" & vbCrLf & "- Szabálysértési feljelentés", vbInformation)
                    ComboBox1.SelectedItem = Nothing
                    TextBox1.Clear()
                    TextBox2.Clear()
                    TextBox3.Clear()
                End If
            End If
        Else
            ' Ticked variant of the 51-100 range. Every bound is shifted by 2, so the first band
            ' is 17 < excess < 33 and the top band starts above 107.
            If Val(ComboBox1.SelectedItem) > "50" And Val(ComboBox1.SelectedItem) < "101" Then
                If Val(ComboBox1.SelectedItem) + "33" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "17" < TextBox1.Text Then
                    TextBox3.Text = "30000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "48" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "32" < TextBox1.Text Then
                    TextBox3.Text = "45000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "63" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "47" < TextBox1.Text Then
                    TextBox3.Text = "60000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "78" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "62" < TextBox1.Text Then
                    TextBox3.Text = "90000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "93" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "77" < TextBox1.Text Then
                    TextBox3.Text = "130000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "108" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "92" < TextBox1.Text Then
                    TextBox3.Text = "200000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "107" < TextBox1.Text Then
                    TextBox3.Text = "300000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                Else
                    ' Same tolerance handling as the first ticked block: up to 2 over is no
                    ' violation, and 3 to 17 over gets the sanctions list.
                    If Val(ComboBox1.SelectedItem) + 3 > Val(TextBox1.Text) Then MsgBox("Nincs szabályszegés!", vbExclamation)
                    If Val(ComboBox1.SelectedItem) + 18 > Val(TextBox1.Text) And Val(ComboBox1.SelectedItem) + 2 < Val(TextBox1.Text) Then MsgBox("Lehetséges szankciók:" & vbCrLf & "- Figyelmeztetés" & vbCrLf & "- Helyszíni bírság 3.000 - 20.000 Ft" & vbCrLf & "- Szabálysértési feljelentés", vbInformation)
                    ComboBox1.SelectedItem = Nothing
                    TextBox1.Clear()
                    TextBox2.Clear()
                    TextBox3.Clear()
                End If
            End If
        End If

        ' Third range, limits above 100. The bands are 15 wide again but start only above an
        ' excess of 20, so the sanctions-only window is wider here.
        If CheckBox1.Checked = False Then
            If Val(ComboBox1.SelectedItem) > "100" Then
                ' Bands cover an excess of 21-35, 36-50, 51-65, 66-80, 81-95 and 96-110, then
                ' anything above 110. Example: limit 130, speed 160 matches 150 < 160 < 166,
                ' giving 30000 with excess 30.
                If Val(ComboBox1.SelectedItem) + "36" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "20" < TextBox1.Text Then
                    TextBox3.Text = "30000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "51" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "35" < TextBox1.Text Then
                    TextBox3.Text = "45000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "66" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "50" < TextBox1.Text Then
                    TextBox3.Text = "60000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "81" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "65" < TextBox1.Text Then
                    TextBox3.Text = "90000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "96" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "80" < TextBox1.Text Then
                    TextBox3.Text = "130000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "111" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "95" < TextBox1.Text Then
                    TextBox3.Text = "200000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "110" < TextBox1.Text Then
                    TextBox3.Text = "300000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                Else
                    If Val(ComboBox1.SelectedItem) + 1 > Val(TextBox1.Text) Then MsgBox("Nincs szabályszegés!", vbExclamation)
                    ' The sanctions list covers 0 < excess < 21, filling the gap below this
                    ' range's first fine band.
                    If Val(ComboBox1.SelectedItem) + 21 > Val(TextBox1.Text) And Val(ComboBox1.SelectedItem) < Val(TextBox1.Text) Then MsgBox("Lehetséges szankciók:" & vbCrLf & "- Figyelmeztetés" & vbCrLf & "- Helyszíni bírság 3.000 - 20.000 Ft" & vbCrLf & "- Szabálysértési feljelentés", vbInformation)
                    ComboBox1.SelectedItem = Nothing
                    TextBox1.Clear()
                    TextBox2.Clear()
                    TextBox3.Clear()
                End If
            End If
        Else
            ' Ticked variant with bounds raised by 2 again, so the first band is an excess of 23
            ' to 37 and the top band starts above 112.
            If Val(ComboBox1.SelectedItem) > "100" Then
                If Val(ComboBox1.SelectedItem) + "38" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "22" < TextBox1.Text Then
                    TextBox3.Text = "30000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "53" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "37" < TextBox1.Text Then
                    TextBox3.Text = "45000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "68" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "52" < TextBox1.Text Then
                    TextBox3.Text = "60000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "83" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "67" < TextBox1.Text Then
                    TextBox3.Text = "90000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "98" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "82" < TextBox1.Text Then
                    TextBox3.Text = "130000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "113" > TextBox1.Text And Val(ComboBox1.SelectedItem) + "97" < TextBox1.Text Then
                    TextBox3.Text = "200000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                ElseIf Val(ComboBox1.SelectedItem) + "112" < TextBox1.Text Then
                    TextBox3.Text = "300000"
                    TextBox2.Text = TextBox1.Text - Val(ComboBox1.SelectedItem)
                Else
                    If Val(ComboBox1.SelectedItem) + 3 > Val(TextBox1.Text) Then MsgBox("Nincs szabályszegés!", vbExclamation)
                    ' With the tolerance, no violation is reported up to 2 over, and the sanctions
                    ' list covers an excess of 3 to 22.
                    If Val(ComboBox1.SelectedItem) + 23 > Val(TextBox1.Text) And Val(ComboBox1.SelectedItem) + 2 < Val(TextBox1.Text) Then MsgBox("Lehetséges szankciók:" & vbCrLf & "- Figyelmeztetés" & vbCrLf & "- Helyszíni bírság 3.000 - 20.000 Ft" & vbCrLf & "- Szabálysértési feljelentés", vbInformation)
                    ComboBox1.SelectedItem = Nothing
                    TextBox1.Clear()
                    TextBox2.Clear()
                    TextBox3.Clear()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only relabels Label9. The band thresholds read CheckBox1.Checked directly on each click, so
    ''' a toggle takes effect on the next calculation without any other stored state.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            ' The label's x position is set per caption, 55 when ticked and 38 when unticked,
            ' while y stays at 9.
            Label9.Location = New Point(55, 9)
            Label9.Text = "Traffipax készülék" & vbCrLf & "hibatűrésével"
        End If
        If CheckBox1.Checked = False Then
            Label9.Location = New Point(38, 9)
            Label9.Text = "69/2009. (IV.2.)" & vbCrLf & "Korm. rendelet alapján"
        End If
    End Sub
    ''' <summary>
    ''' Closing this form creates and shows a fresh Form1 instance in the normal window state
    ''' instead of reusing an existing one. The close itself is not cancelled.
    ''' </summary>
    Private Sub Gyorshajtas_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim main As New Form1
        main.Show()
        main.WindowState = FormWindowState.Normal
    End Sub
    ''' <summary>
    ''' Each click builds a new independent window, and no reference to it is kept, so repeated
    ''' clicks open several copies.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim f As New System.Windows.Forms.Form

        f.Size = New System.Drawing.Size(800, 600)
        f.Text = "Gyorshajtás - alkalmazott jogszabály"
        f.StartPosition = FormStartPosition.CenterScreen
        ' FixedToolWindow gives a non-resizable window with a small title bar. The text box below
        ' is placed and sized with fixed numbers rather than docked.
        f.FormBorderStyle = FormBorderStyle.FixedToolWindow

        Dim db As New System.Windows.Forms.RichTextBox

        db.Location = New System.Drawing.Point(10, 10)
        db.Width = 780
        db.Height = 560

        ' Reads the embedded text resource in full. The StringReader's ReadToEnd returns that same
        ' string, and this reader is the only use of the System.IO import.
        Dim str As String = My.Resources.speed_tv
        Dim sr As StringReader = New StringReader(str)

        db.Text = sr.ReadToEnd()

        f.Controls.Add(db)
        ' Show is non-modal, so this form stays usable while the text window is open.
        f.Show()

    End Sub

End Class
