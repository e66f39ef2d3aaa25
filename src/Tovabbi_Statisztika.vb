' Builds a summary for one vehicle in a grouped, three-column ListView from two sources. The first
' is an alapadatok.xml file in a folder named after the vehicle selected in Form1.ComboBox1. The
' second is the live state of Form1's controls: text box background colours give service status,
' rows of DataGridView1 and DataGridView3 give fill-ups, and TextBox20 gives the distance.
' AdatokBetoltese adds one group per call and never clears the list. Callers therefore set the
' combo index and clear the list first, except the all-vehicles loop, which lets the groups build
' up in one list. The toolbar steps through vehicles or prints the form.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Printing
Imports System.Xml
Imports System.Xml.Linq
''' <summary>
''' The form keeps no fields of its own, and everything it shows is read from the default Form1
''' instance. The vehicle position is Form1.ComboBox1.SelectedIndex itself, so browsing here also
''' changes the selection Form1 holds, and it stays changed after this form closes.
''' </summary>
Public Class Tovabbi_Statisztika
    'Bezáráskor a főablak felugrik
    Private Sub Tovabbi_Statisztika_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The default Form1 instance, whose controls this screen reads, is shown again, so no
        ' second main window is made.
        Form1.Show()
        ' Restoring the normal state brings the main window back if it was minimized while this
        ' screen was open.
        Form1.WindowState = FormWindowState.Normal
    End Sub

    'Adatok betöltése a ListViewba
    Private Sub AdatokBetoltese()
        ' Adds one group for the vehicle selected in Form1.ComboBox1. The group holds a heading
        ' row from the XML, service rows chosen by Form1 text box colours, insurance due-date rows
        ' computed from today's date, and fuel statistics from Form1's grids. Each statistic sits
        ' in its own Try, so a failure in one shows NINCS ADAT in that row while the others still
        ' appear. Blocks run in the order their rows appear on screen, so moving a block moves its
        ' rows.
        ListView1.View = View.Details
        ListView1.BorderStyle = BorderStyle.Fixed3D

        ' ListView.Clear removes columns as well as items, so after each Clear by the callers this
        ' test finds no columns and adds the three headerless columns again. On later calls in the
        ' all-vehicles loop the columns already exist and are kept.
        If ListView1.Columns.Count < 1 Then
            ListView1.Columns.Add("", 250, HorizontalAlignment.Center)
            ListView1.Columns.Add("", 150, HorizontalAlignment.Center)
            ListView1.Columns.Add("", 150, HorizontalAlignment.Center)
        End If

        ' Every call adds a new group headed with the combo's current text. In the all-vehicles
        ' loop each vehicle therefore gets its own heading within one list, in the order the loop
        ' visits them.
        Dim group As New ListViewGroup(Form1.ComboBox1.Text)
        ListView1.Groups.Add(group)

        Dim forras As String
        ' The folder name comes from the selected combo item, joined with & so the item is turned
        ' into its string form. An item whose text does not match a folder under the application's
        ' startup path leads to a file that cannot be found.
        forras = Application.StartupPath & "\" & Form1.ComboBox1.SelectedItem & "\alapadatok.xml"
        Dim carmonitorDoc As XDocument
        ' XDocument.Load throws if the file is missing or not well-formed XML. Nothing in this
        ' method catches that, so the exception goes straight to whichever handler called
        ' AdatokBetoltese.
        carmonitorDoc = XDocument.Load(forras)

        ' Descendants finds Carmonitor elements at any depth. Each one that has child elements
        ' adds a full set of rows to the same group, and a childless Carmonitor element is skipped
        ' entirely.
        For Each alapadat In carmonitorDoc.Descendants("Carmonitor")
            If alapadat.HasElements Then
                ' Element returns Nothing for a missing child, and reading .Value on Nothing
                ' throws. The heading therefore needs Gyártó, Típus, Szín and Gyártva to be
                ' present, and the insurance blocks below also need KötbiztFizetés.
                Dim gyartoUjItem As New ListViewItem(alapadat.Element("Gyártó").Value + " " + alapadat.Element("Típus").Value)
                gyartoUjItem.SubItems.Add(alapadat.Element("Szín").Value)
                gyartoUjItem.SubItems.Add(alapadat.Element("Gyártva").Value)

                ' A row holding only spaces in all three columns acts as a visual gap between the
                ' heading and the status rows. The insurance blocks add the same kind of spacer
                ' after their two rows.
                Dim ures As New ListViewItem(" ")
                ures.SubItems.Add(" ")
                ures.SubItems.Add(" ")

                ' The items are added to the list first and then given the group. Within the group
                ' they keep the order in which they were added.
                ListView1.Items.AddRange(New ListViewItem() {gyartoUjItem, ures})

                gyartoUjItem.Group = group
                ures.Group = group

                'Műszaki vizsga (ListView1_SelectedIndexChanged-bol)
                If Form1.TextBox7.BackColor = Color.PaleGreen Then
                    Dim muszakiUjItem As New ListViewItem("Műszaki vizsga rendben!")
                    muszakiUjItem.SubItems.Add("Következő vizsga")
                    ' TextBox7's text is placed before the fixed suffix, so whatever Form1 put in
                    ' that box appears here unchanged.
                    muszakiUjItem.SubItems.Add(Form1.TextBox7.Text & " múlva")
                    muszakiUjItem.BackColor = Color.PaleGreen
                    muszakiUjItem.ImageIndex = 1
                    ListView1.Items.AddRange(New ListViewItem() {muszakiUjItem})
                    muszakiUjItem.Group = group
                End If
                If Form1.TextBox7.BackColor = Color.LightYellow Then
                    Dim muszakiUjItem As New ListViewItem("Műszaki vizsga hamarosan lejár!")
                    muszakiUjItem.SubItems.Add("Következő vizsga")
                    muszakiUjItem.SubItems.Add(Form1.TextBox7.Text & " múlva")
                    muszakiUjItem.BackColor = Color.Gold
                    muszakiUjItem.ImageIndex = 2
                    ListView1.Items.AddRange(New ListViewItem() {muszakiUjItem})
                    muszakiUjItem.Group = group
                End If
                ' An expired status carries no next date, so both sub-items are single spaces and
                ' the row keeps its three cells.
                If Form1.TextBox7.BackColor = Color.MistyRose Then
                    Dim muszakiUjItem As New ListViewItem("Műszaki vizsga lejárt!")
                    muszakiUjItem.SubItems.Add(" ")
                    muszakiUjItem.SubItems.Add(" ")
                    muszakiUjItem.BackColor = Color.MistyRose
                    muszakiUjItem.ImageIndex = 0
                    ListView1.Items.AddRange(New ListViewItem() {muszakiUjItem})
                    muszakiUjItem.Group = group
                End If

                'Olajcsere (ListView1_SelectedIndexChanged-bol)
                If Form1.TextBox6.BackColor = Color.PaleGreen Then
                    Dim olajUjItem As New ListViewItem("Olajcsere nem szükséges!")
                    olajUjItem.SubItems.Add("Következő csere")
                    olajUjItem.SubItems.Add(Form1.TextBox6.Text & " múlva")
                    olajUjItem.BackColor = Color.PaleGreen
                    olajUjItem.ImageIndex = 1
                    ListView1.Items.AddRange(New ListViewItem() {olajUjItem})
                    olajUjItem.Group = group
                End If
                If Form1.TextBox6.BackColor = Color.LightYellow Then
                    Dim olajUjItem As New ListViewItem("Olajcsere hamarosan!")
                    olajUjItem.SubItems.Add("Következő csere")
                    olajUjItem.SubItems.Add(Form1.TextBox6.Text & " múlva")
                    olajUjItem.BackColor = Color.Gold
                    olajUjItem.ImageIndex = 2
                    ListView1.Items.AddRange(New ListViewItem() {olajUjItem})
                    olajUjItem.Group = group
                End If
                If Form1.TextBox6.BackColor = Color.MistyRose Then
                    Dim olajUjItem As New ListViewItem("Azonnal cserélj olajat!")
                    olajUjItem.SubItems.Add(" ")
                    olajUjItem.SubItems.Add(" ")
                    olajUjItem.BackColor = Color.MistyRose
                    olajUjItem.ImageIndex = 0
                    ListView1.Items.AddRange(New ListViewItem() {olajUjItem})
                    olajUjItem.Group = group
                End If

                'Vezérműszíj csere (ListView1_SelectedIndexChanged-bol)
                If Form1.TextBox9.BackColor = Color.PaleGreen Then
                    ' This chain row is identical in all three colour branches, so for that
                    ' TextBox10 text the colour of TextBox9 does not change what is shown.
                    If Form1.TextBox10.Text = "Láncos hajtás" Then
                        Dim vez_ujitem As New ListViewItem("Vezérműszíj csere nem szükséges!")
                        vez_ujitem.SubItems.Add("Hajtás")
                        vez_ujitem.SubItems.Add("Vezérműlánc")
                        vez_ujitem.BackColor = Color.PaleGreen
                        vez_ujitem.ImageIndex = 1
                        ListView1.Items.AddRange(New ListViewItem() {vez_ujitem})
                        vez_ujitem.Group = group
                    Else
                        Dim vezujitem As New ListViewItem("Vezérműszíj csere nem szükséges!")
                        vezujitem.SubItems.Add("Következő csere")
                        vezujitem.SubItems.Add(Form1.TextBox9.Text & " múlva")
                        vezujitem.BackColor = Color.PaleGreen
                        vezujitem.ImageIndex = 1
                        ListView1.Items.AddRange(New ListViewItem() {vezujitem})
                        vezujitem.Group = group
                    End If
                End If
                ' Only the non-chain path differs by colour here: a LightYellow TextBox9 gives a
                ' Gold row with the remaining text from TextBox9 and image 2.
                If Form1.TextBox9.BackColor = Color.LightYellow Then
                    If Form1.TextBox10.Text = "Láncos hajtás" Then
                        Dim vez_ujitem As New ListViewItem("Vezérműszíj csere nem szükséges!")
                        vez_ujitem.SubItems.Add("Hajtás")
                        vez_ujitem.SubItems.Add("Vezérműlánc")
                        vez_ujitem.BackColor = Color.PaleGreen
                        vez_ujitem.ImageIndex = 1
                        ListView1.Items.AddRange(New ListViewItem() {vez_ujitem})
                        vez_ujitem.Group = group
                    Else

                        Dim vezujitem As New ListViewItem("Vezérműszíj csere hamarosan!")
                        vezujitem.SubItems.Add("Következő csere")
                        vezujitem.SubItems.Add(Form1.TextBox9.Text & " múlva")
                        vezujitem.BackColor = Color.Gold
                        vezujitem.ImageIndex = 2
                        ListView1.Items.AddRange(New ListViewItem() {vezujitem})
                        vezujitem.Group = group
                    End If
                End If
                ' With MistyRose the non-chain row shows no next date, only the warning text with
                ' blank sub-items and image 0.
                If Form1.TextBox9.BackColor = Color.MistyRose Then
                    If Form1.TextBox10.Text = "Láncos hajtás" Then
                        Dim vez_ujitem As New ListViewItem("Vezérműszíj csere nem szükséges!")
                        vez_ujitem.SubItems.Add("Hajtás")
                        vez_ujitem.SubItems.Add("Vezérműlánc")
                        vez_ujitem.BackColor = Color.PaleGreen
                        vez_ujitem.ImageIndex = 1
                        ListView1.Items.AddRange(New ListViewItem() {vez_ujitem})
                        vez_ujitem.Group = group
                    Else
                        Dim vezujitem As New ListViewItem("Azonnal cserélj vezérműszíjat!")
                        vezujitem.SubItems.Add(" ")
                        vezujitem.SubItems.Add(" ")
                        vezujitem.BackColor = Color.MistyRose
                        vezujitem.ImageIndex = 0
                        ListView1.Items.AddRange(New ListViewItem() {vezujitem})
                        vezujitem.Group = group
                    End If
                End If

                'Kötelező biztosítás
                If alapadat.Element("KötbiztFizetés").Value = "havi" Then
                    Dim ma As DateTime = DateTime.Now
                    ' Going back by one less than today's day number lands on the first day of the
                    ' current month, and adding one month gives the first day of next month, at
                    ' the current time of day.
                    Dim holnapiho As DateTime = Now.AddDays((Now.Day - 1) * -1).AddMonths(1)
                    ' Because both moments share the time of day, the difference is a whole number
                    ' of days. For example, on 20 March at 14:00 the due date is 1 April at 14:00,
                    ' so the difference is 12 days. On the first of a month the offset is zero
                    ' days, and 1 March gives 31 days.
                    Dim havi_interval As TimeSpan = holnapiho.Subtract(ma)
                    Dim hnap As Decimal = havi_interval.Days

                    ' The string literal is converted to a number for the comparison, so this is a
                    ' numeric test of fewer than 15 days. With 12 days the due row is Gold with
                    ' image 2. With 15 or more it is PaleGreen with image 1, as in the Else
                    ' branch.
                    If hnap < "15" Then
                        Dim kottrendben As New ListViewItem("Kötelező biztosítás")
                        kottrendben.SubItems.Add(alapadat.Element("Kötbizt").Value)
                        kottrendben.SubItems.Add("Bónusz: " & alapadat.Element("KötbiztBónusz").Value)

                        Dim kotbtamarosanujitem As New ListViewItem("Befizetés esedékessége")
                        kotbtamarosanujitem.SubItems.Add(holnapiho.ToShortDateString)
                        kotbtamarosanujitem.SubItems.Add("Hátravan: " & hnap & " nap")
                        kotbtamarosanujitem.BackColor = Color.Gold
                        kotbtamarosanujitem.ImageIndex = 2

                        Dim kotb_ures As New ListViewItem(" ")
                        kotb_ures.SubItems.Add(" ")
                        kotb_ures.SubItems.Add(" ")

                        ' Each insurance block adds three rows in a fixed order: the policy row
                        ' with Kötbizt and the bonus text, the due-date row, and a blank spacer.
                        ListView1.Items.AddRange(New ListViewItem() {kottrendben, kotbtamarosanujitem, kotb_ures})

                        kottrendben.Group = group
                        kotbtamarosanujitem.Group = group
                        kotb_ures.Group = group

                    Else

                        ' The Else branch builds the same three rows and differs only in the
                        ' colour and image of the due-date row.
                        Dim kottrendben As New ListViewItem("Kötelező biztosítás")
                        kottrendben.SubItems.Add(alapadat.Element("Kötbizt").Value)
                        kottrendben.SubItems.Add("Bónusz: " & alapadat.Element("KötbiztBónusz").Value)

                        Dim kotbtrendben As New ListViewItem("Befizetés esedékessége")
                        kotbtrendben.SubItems.Add(holnapiho.ToShortDateString)
                        kotbtrendben.SubItems.Add("Hátravan: " & hnap & " nap")
                        kotbtrendben.BackColor = Color.PaleGreen
                        kotbtrendben.ImageIndex = 1

                        Dim kotb_ures As New ListViewItem(" ")
                        kotb_ures.SubItems.Add(" ")
                        kotb_ures.SubItems.Add(" ")

                        ListView1.Items.AddRange(New ListViewItem() {kottrendben, kotbtrendben, kotb_ures})

                        kottrendben.Group = group
                        kotbtrendben.Group = group
                        kotb_ures.Group = group

                    End If
                End If
                'NEGYEDÉVES BEFIZETÉSEK
                If alapadat.Element("KötbiztFizetés").Value = "negyedéves" Then
                    'Negyedéves (elso)
                    If DateTime.Today.Month < 4 Then
                        ' Quarterly payments fall on 1 April, 1 July, 1 October and 1 January. The
                        ' month tests do not overlap, so exactly one due date is shown. January to
                        ' March targets 1 April of this year.
                        ' The current moment keeps its time of day while the due date is at
                        ' midnight. At noon, ten and a half days before the due date, the count
                        ' shows 10.
                        Dim apr As DateTime = DateTime.Now
                        ' DateSerial builds the due date at midnight, and Today.Year keeps it in
                        ' the current year, which is right for January to March.
                        Dim apr_elso As DateTime = DateSerial(Today.Year, 4, 1)
                        Dim apr_interval As TimeSpan = apr_elso.Subtract(apr)
                        Dim apr_ido As Decimal = apr_interval.Days

                        ' Same numeric test of fewer than 15 days as the monthly case. For
                        ' example, on 25 March at 09:00 the difference to 1 April is 6 days and 15
                        ' hours, which gives 6 and a Gold row.
                        If apr_ido < "15" Then
                            Dim kottrendben As New ListViewItem("Kötelező biztosítás")
                            kottrendben.SubItems.Add(alapadat.Element("Kötbizt").Value)
                            kottrendben.SubItems.Add("Bónusz: " & alapadat.Element("KötbiztBónusz").Value)

                            Dim kotbtamarosanujitem As New ListViewItem("Befizetés esedékessége")
                            kotbtamarosanujitem.SubItems.Add(apr_elso.ToShortDateString)
                            kotbtamarosanujitem.SubItems.Add("Hátravan: " & apr_ido & " nap")
                            kotbtamarosanujitem.BackColor = Color.Gold
                            kotbtamarosanujitem.ImageIndex = 2

                            Dim kotb_ures As New ListViewItem(" ")
                            kotb_ures.SubItems.Add(" ")
                            kotb_ures.SubItems.Add(" ")

                            ListView1.Items.AddRange(New ListViewItem() {kottrendben, kotbtamarosanujitem, kotb_ures})

                            kottrendben.Group = group
                            kotbtamarosanujitem.Group = group
                            kotb_ures.Group = group
                        Else
                            Dim kottrendben As New ListViewItem("Kötelező biztosítás")
                            kottrendben.SubItems.Add(alapadat.Element("Kötbizt").Value)
                            kottrendben.SubItems.Add("Bónusz: " & alapadat.Element("KötbiztBónusz").Value)

                            Dim kotbtrendben As New ListViewItem("Befizetés esedékessége")
                            kotbtrendben.SubItems.Add(apr_elso.ToShortDateString)
                            kotbtrendben.SubItems.Add("Hátravan: " & apr_ido & " nap")
                            kotbtrendben.BackColor = Color.PaleGreen
                            kotbtrendben.ImageIndex = 1

                            Dim kotb_ures As New ListViewItem(" ")
                            kotb_ures.SubItems.Add(" ")
                            kotb_ures.SubItems.Add(" ")

                            ListView1.Items.AddRange(New ListViewItem() {kottrendben, kotbtrendben, kotb_ures})

                            kottrendben.Group = group
                            kotbtrendben.Group = group
                            kotb_ures.Group = group
                        End If
                    End If
                    ' And evaluates both month tests. Only April, May and June pass, so this
                    ' branch targets 1 July of the current year.
                    If DateTime.Today.Month > 3 And DateTime.Today.Month < 7 Then
                        'Negyedéves (masodik)
                        Dim jul As DateTime = DateTime.Now
                        Dim jul_masodik As DateTime = DateSerial(Today.Year, 7, 1)
                        Dim jul_interval As TimeSpan = jul_masodik.Subtract(jul)
                        ' TimeSpan.Days drops the partial day, so 10 days and 23 hours counts as
                        ' 10 and still counts as fewer than 15.
                        Dim jul_ido As Decimal = jul_interval.Days

                        If jul_ido < "15" Then
                            Dim kottrendben As New ListViewItem("Kötelező biztosítás")
                            kottrendben.SubItems.Add(alapadat.Element("Kötbizt").Value)
                            kottrendben.SubItems.Add("Bónusz: " & alapadat.Element("KötbiztBónusz").Value)

                            Dim kotbtamarosanujitem As New ListViewItem("Befizetés esedékessége")
                            kotbtamarosanujitem.SubItems.Add(jul_masodik.ToShortDateString)
                            kotbtamarosanujitem.SubItems.Add("Hátravan: " & jul_ido & " nap")
                            kotbtamarosanujitem.BackColor = Color.Gold
                            kotbtamarosanujitem.ImageIndex = 2

                            Dim kotb_ures As New ListViewItem(" ")
                            kotb_ures.SubItems.Add(" ")
                            kotb_ures.SubItems.Add(" ")

                            ListView1.Items.AddRange(New ListViewItem() {kottrendben, kotbtamarosanujitem, kotb_ures})

                            kottrendben.Group = group
                            kotbtamarosanujitem.Group = group
                            kotb_ures.Group = group
                        Else
                            Dim kottrendben As New ListViewItem("Kötelező biztosítás")
                            kottrendben.SubItems.Add(alapadat.Element("Kötbizt").Value)
                            kottrendben.SubItems.Add("Bónusz: " & alapadat.Element("KötbiztBónusz").Value)

                            Dim kotbtrendben As New ListViewItem("Befizetés esedékessége")
                            kotbtrendben.SubItems.Add(jul_masodik.ToShortDateString)
                            kotbtrendben.SubItems.Add("Hátravan: " & jul_ido & " nap")
                            kotbtrendben.BackColor = Color.PaleGreen
                            kotbtrendben.ImageIndex = 1

                            Dim kotb_ures As New ListViewItem(" ")
                            kotb_ures.SubItems.Add(" ")
                            kotb_ures.SubItems.Add(" ")

                            ListView1.Items.AddRange(New ListViewItem() {kottrendben, kotbtrendben, kotb_ures})

                            kottrendben.Group = group
                            kotbtrendben.Group = group
                            kotb_ures.Group = group
                        End If
                    End If

                    ' July, August and September pass this test, and the due date becomes 1
                    ' October of the current year.
                    If DateTime.Today.Month > 6 And DateTime.Today.Month < 10 Then
                        'Negyedéves (harmadik)
                        Dim okt As DateTime = DateTime.Now
                        Dim okt_harmadik As DateTime = DateSerial(Today.Year, 10, 1)
                        Dim okt_interval As TimeSpan = okt_harmadik.Subtract(okt)
                        Dim okt_ido As Decimal = okt_interval.Days

                        If okt_ido < "15" Then

                            Dim kottrendben As New ListViewItem("Kötelező biztosítás")
                            kottrendben.SubItems.Add(alapadat.Element("Kötbizt").Value)
                            kottrendben.SubItems.Add("Bónusz: " & alapadat.Element("KötbiztBónusz").Value)

                            Dim kotbtamarosanujitem As New ListViewItem("Befizetés esedékessége")
                            kotbtamarosanujitem.SubItems.Add(okt_harmadik.ToShortDateString)
                            kotbtamarosanujitem.SubItems.Add("Hátravan: " & okt_ido & " nap")
                            kotbtamarosanujitem.BackColor = Color.Gold
                            kotbtamarosanujitem.ImageIndex = 2

                            Dim kotb_ures As New ListViewItem(" ")
                            kotb_ures.SubItems.Add(" ")
                            kotb_ures.SubItems.Add(" ")

                            ListView1.Items.AddRange(New ListViewItem() {kottrendben, kotbtamarosanujitem, kotb_ures})

                            kottrendben.Group = group
                            kotbtamarosanujitem.Group = group
                            kotb_ures.Group = group

                        Else

                            Dim kottrendben As New ListViewItem("Kötelező biztosítás")
                            kottrendben.SubItems.Add(alapadat.Element("Kötbizt").Value)
                            kottrendben.SubItems.Add("Bónusz: " & alapadat.Element("KötbiztBónusz").Value)

                            Dim kotbtrendben As New ListViewItem("Befizetés esedékessége")
                            kotbtrendben.SubItems.Add(okt_harmadik.ToShortDateString)
                            kotbtrendben.SubItems.Add("Hátravan: " & okt_ido & " nap")
                            kotbtrendben.BackColor = Color.PaleGreen
                            kotbtrendben.ImageIndex = 1

                            Dim kotb_ures As New ListViewItem(" ")
                            kotb_ures.SubItems.Add(" ")
                            kotb_ures.SubItems.Add(" ")

                            ListView1.Items.AddRange(New ListViewItem() {kottrendben, kotbtrendben, kotb_ures})

                            kottrendben.Group = group
                            kotbtrendben.Group = group
                            kotb_ures.Group = group

                        End If
                    End If

                    ' October to December targets 1 January of the following year, which is why
                    ' the year is incremented below. For example, on 20 December at 18:00 the
                    ' difference is 11 days and 6 hours, which gives 11 and a Gold row.
                    If DateTime.Today.Month > 9 Then

                        'Negyedéves (negyedik)
                        Dim jan As DateTime = DateTime.Now
                        ' Adding one to Today.Year keeps the due date in the future for the whole
                        ' last quarter, including 31 December.
                        Dim jan_negyedik As DateTime = DateSerial(Today.Year + 1, 1, 1)

                        Dim jan_interval As TimeSpan = jan_negyedik.Subtract(jan)
                        Dim jan_ido As Decimal = jan_interval.Days


                        If jan_ido < "15" Then
                            Dim kottrendben As New ListViewItem("Kötelező biztosítás")
                            kottrendben.SubItems.Add(alapadat.Element("Kötbizt").Value)
                            kottrendben.SubItems.Add("Bónusz: " & alapadat.Element("KötbiztBónusz").Value)

                            Dim kotbtamarosanujitem As New ListViewItem("Befizetés esedékessége")
                            kotbtamarosanujitem.SubItems.Add(jan_negyedik.ToShortDateString)
                            kotbtamarosanujitem.SubItems.Add("Hátravan: " & jan_ido & " nap")
                            kotbtamarosanujitem.BackColor = Color.Gold
                            kotbtamarosanujitem.ImageIndex = 2

                            Dim kotb_ures As New ListViewItem(" ")
                            kotb_ures.SubItems.Add(" ")
                            kotb_ures.SubItems.Add(" ")

                            ListView1.Items.AddRange(New ListViewItem() {kottrendben, kotbtamarosanujitem, kotb_ures})

                            kottrendben.Group = group
                            kotbtamarosanujitem.Group = group
                            kotb_ures.Group = group

                        Else

                            Dim kottrendben As New ListViewItem("Kötelező biztosítás")
                            kottrendben.SubItems.Add(alapadat.Element("Kötbizt").Value)
                            kottrendben.SubItems.Add("Bónusz: " & alapadat.Element("KötbiztBónusz").Value)

                            Dim kotbtrendben As New ListViewItem("Befizetés esedékessége")
                            kotbtrendben.SubItems.Add(jan_negyedik.ToShortDateString)
                            kotbtrendben.SubItems.Add("Hátravan: " & jan_ido & " nap")
                            kotbtrendben.BackColor = Color.PaleGreen
                            kotbtrendben.ImageIndex = 1

                            Dim kotb_ures As New ListViewItem(" ")
                            kotb_ures.SubItems.Add(" ")
                            kotb_ures.SubItems.Add(" ")

                            ListView1.Items.AddRange(New ListViewItem() {kottrendben, kotbtrendben, kotb_ures})

                            kottrendben.Group = group
                            kotbtrendben.Group = group
                            kotb_ures.Group = group

                        End If
                    End If
                End If

                'FÉLÉVES
                If alapadat.Element("KötbiztFizetés").Value = "féléves" Then

                    ' Half-yearly payments fall on 1 July and 1 January. January to June targets 1
                    ' July of this year. For example, on 25 June at 12:00 the difference is 5 days
                    ' and 12 hours, which gives 5 and a Gold row.
                    If DateTime.Today.Month < 7 Then

                        Dim tavasz As DateTime = DateTime.Now
                        ' The due date is built at midnight while the current moment keeps its
                        ' time, so the count is the whole days left, with the part-day dropped.
                        Dim tavasz_negyedik As DateTime = DateSerial(Today.Year, 7, 1)
                        Dim tavasz_interval As TimeSpan = tavasz_negyedik.Subtract(tavasz)
                        Dim tavasz_ido As Decimal = tavasz_interval.Days

                        If tavasz_ido < "15" Then

                            Dim kottrendben As New ListViewItem("Kötelező biztosítás")
                            kottrendben.SubItems.Add(alapadat.Element("Kötbizt").Value)
                            kottrendben.SubItems.Add("Bónusz: " & alapadat.Element("KötbiztBónusz").Value)

                            Dim kotbtamarosanujitem As New ListViewItem("Befizetés esedékessége")
                            kotbtamarosanujitem.SubItems.Add(tavasz_negyedik.ToShortDateString)
                            kotbtamarosanujitem.SubItems.Add("Hátravan: " & tavasz_ido & " nap")
                            kotbtamarosanujitem.BackColor = Color.Gold
                            kotbtamarosanujitem.ImageIndex = 2

                            Dim kotb_ures As New ListViewItem(" ")
                            kotb_ures.SubItems.Add(" ")
                            kotb_ures.SubItems.Add(" ")

                            ListView1.Items.AddRange(New ListViewItem() {kottrendben, kotbtamarosanujitem, kotb_ures})

                            kottrendben.Group = group
                            kotbtamarosanujitem.Group = group
                            kotb_ures.Group = group
                        Else
                            Dim kottrendben As New ListViewItem("Kötelező biztosítás")
                            kottrendben.SubItems.Add(alapadat.Element("Kötbizt").Value)
                            kottrendben.SubItems.Add("Bónusz: " & alapadat.Element("KötbiztBónusz").Value)

                            Dim kotbtrendben As New ListViewItem("Befizetés esedékessége")
                            kotbtrendben.SubItems.Add(tavasz_negyedik.ToShortDateString)
                            kotbtrendben.SubItems.Add("Hátravan: " & tavasz_ido & " nap")
                            kotbtrendben.BackColor = Color.PaleGreen
                            kotbtrendben.ImageIndex = 1

                            Dim kotb_ures As New ListViewItem(" ")
                            kotb_ures.SubItems.Add(" ")
                            kotb_ures.SubItems.Add(" ")

                            ListView1.Items.AddRange(New ListViewItem() {kottrendben, kotbtrendben, kotb_ures})

                            kottrendben.Group = group
                            kotbtrendben.Group = group
                            kotb_ures.Group = group
                        End If
                    End If
                    ' July to December targets 1 January of next year. Together with the test
                    ' above, every month matches exactly one branch.
                    If DateTime.Today.Month > 6 Then

                        'Féléves (második)
                        Dim jan As DateTime = DateTime.Now
                        ' Uses the same following-year construction as the last quarterly branch,
                        ' so on 31 December the count is 0 and the row is Gold.
                        Dim jan_negyedik As DateTime = DateSerial(Today.Year + 1, 1, 1)

                        Dim jan_interval As TimeSpan = jan_negyedik.Subtract(jan)
                        Dim jan_ido As Decimal = jan_interval.Days


                        If jan_ido < "15" Then
                            Dim kottrendben As New ListViewItem("Kötelező biztosítás")
                            kottrendben.SubItems.Add(alapadat.Element("Kötbizt").Value)
                            kottrendben.SubItems.Add("Bónusz: " & alapadat.Element("KötbiztBónusz").Value)

                            Dim kotbtamarosanujitem As New ListViewItem("Befizetés esedékessége")
                            kotbtamarosanujitem.SubItems.Add(jan_negyedik.ToShortDateString)
                            kotbtamarosanujitem.SubItems.Add("Hátravan: " & jan_ido & " nap")
                            kotbtamarosanujitem.BackColor = Color.Gold
                            kotbtamarosanujitem.ImageIndex = 2

                            Dim kotb_ures As New ListViewItem(" ")
                            kotb_ures.SubItems.Add(" ")
                            kotb_ures.SubItems.Add(" ")

                            ListView1.Items.AddRange(New ListViewItem() {kottrendben, kotbtamarosanujitem, kotb_ures})

                            kottrendben.Group = group
                            kotbtamarosanujitem.Group = group
                            kotb_ures.Group = group

                        Else

                            Dim kottrendben As New ListViewItem("Kötelező biztosítás")
                            kottrendben.SubItems.Add(alapadat.Element("Kötbizt").Value)
                            kottrendben.SubItems.Add("Bónusz: " & alapadat.Element("KötbiztBónusz").Value)

                            Dim kotbtrendben As New ListViewItem("Befizetés esedékessége")
                            kotbtrendben.SubItems.Add(jan_negyedik.ToShortDateString)
                            kotbtrendben.SubItems.Add("Hátravan: " & jan_ido & " nap")
                            kotbtrendben.BackColor = Color.PaleGreen
                            kotbtrendben.ImageIndex = 1

                            Dim kotb_ures As New ListViewItem(" ")
                            kotb_ures.SubItems.Add(" ")
                            kotb_ures.SubItems.Add(" ")

                            ListView1.Items.AddRange(New ListViewItem() {kottrendben, kotbtrendben, kotb_ures})

                            kottrendben.Group = group
                            kotbtrendben.Group = group
                            kotb_ures.Group = group

                        End If
                    End If

                End If

                'EGÉSZ ÉVES
                If alapadat.Element("KötbiztFizetés").Value = "éves" Then

                    ' The yearly payment always falls on 1 January of next year, so there is only
                    ' one branch and no month test.
                    Dim ma As DateTime = DateTime.Now
                    Dim jan_elso As DateTime = DateSerial(Today.Year + 1, 1, 1)

                    Dim jan_interval As TimeSpan = jan_elso.Subtract(ma)
                    Dim jan_ido As Decimal = jan_interval.Days

                    ' For example, on 10 December at 08:00 the difference to 1 January is 21 days
                    ' and 16 hours, which gives 21 and a green row. From about 17 December the
                    ' count drops below 15 and the row turns Gold.
                    If jan_ido < "15" Then
                        Dim kottrendben As New ListViewItem("Kötelező biztosítás")
                        kottrendben.SubItems.Add(alapadat.Element("Kötbizt").Value)
                        kottrendben.SubItems.Add("Bónusz: " & alapadat.Element("KötbiztBónusz").Value)

                        Dim kotbtamarosanujitem As New ListViewItem("Befizetés esedékessége")
                        kotbtamarosanujitem.SubItems.Add(jan_elso.ToShortDateString)
                        kotbtamarosanujitem.SubItems.Add("Hátravan: " & jan_ido & " nap")
                        kotbtamarosanujitem.BackColor = Color.Gold
                        kotbtamarosanujitem.ImageIndex = 2

                        Dim kotb_ures As New ListViewItem(" ")
                        kotb_ures.SubItems.Add(" ")
                        kotb_ures.SubItems.Add(" ")

                        ListView1.Items.AddRange(New ListViewItem() {kottrendben, kotbtamarosanujitem, kotb_ures})

                        kottrendben.Group = group
                        kotbtamarosanujitem.Group = group
                        kotb_ures.Group = group

                    Else

                        Dim kottrendben As New ListViewItem("Kötelező biztosítás")
                        kottrendben.SubItems.Add(alapadat.Element("Kötbizt").Value)
                        kottrendben.SubItems.Add("Bónusz: " & alapadat.Element("KötbiztBónusz").Value)

                        Dim kotbtrendben As New ListViewItem("Befizetés esedékessége")
                        kotbtrendben.SubItems.Add(jan_elso.ToShortDateString)
                        kotbtrendben.SubItems.Add("Hátravan: " & jan_ido & " nap")
                        kotbtrendben.BackColor = Color.PaleGreen
                        kotbtrendben.ImageIndex = 1

                        Dim kotb_ures As New ListViewItem(" ")
                        kotb_ures.SubItems.Add(" ")
                        kotb_ures.SubItems.Add(" ")

                        ListView1.Items.AddRange(New ListViewItem() {kottrendben, kotbtrendben, kotb_ures})

                        kottrendben.Group = group
                        kotbtrendben.Group = group
                        kotb_ures.Group = group

                    End If

                End If

                ' And evaluates both counts. When both grids report zero rows, NINCS ADAT is added
                ' after the service and insurance rows, and Exit Sub leaves the whole method. Any
                ' later Carmonitor elements in the file are then skipped, and the EndUpdate call
                ' at the end is not reached on this path.
                If Form1.DataGridView3.Rows.Count = 0 And Form1.DataGridView1.Rows.Count = 0 Then
                    Dim unemptyItem As New ListViewItem("NINCS ADAT!")
                    ListView1.Items.AddRange(New ListViewItem() {unemptyItem})
                    unemptyItem.Group = group
                    Exit Sub

                End If

                'Üzemanyag típusok "dinamikus" lekérdezése az ellenőrző nézetből
                'Autógázosnál
                If alapadat.Element("Hajtóanyag").Value = "Autógáz" Then

                    'Tankolások száma
                    Try
                        ' This branch runs only when Hajtóanyag is exactly Autógáz. The Else
                        ' branch further down reports from DataGridView1 alone. Rows.Count is
                        ' taken as it stands, with no IsNewRow filter, unlike the LINQ queries
                        ' below. The DataGridView1 count is labelled Benzin and the DataGridView3
                        ' count is labelled Autógáz.
                        Dim dbc3 As Integer = Form1.DataGridView1.Rows.Count
                        Dim dbc1 As Integer = Form1.DataGridView3.Rows.Count

                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Tankolások száma"
                        UjItem.SubItems.Add("Benzin: " & dbc3 & " db")
                        UjItem.SubItems.Add("Autógáz: " & dbc1 & " db")

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    Catch
                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Tankolások száma"
                        UjItem.SubItems.Add("NINCS ADAT")

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    End Try

                    'Tankolások mennyisége
                    Try
                        ' The two grids are totalled separately over their mennyiseg cells, using
                        ' the cell values directly. A value that cannot be converted to a number
                        ' throws, and the catch then shows NINCS ADAT in place of both totals.
                        Dim osszmennyiseg_benz As Double = 0
                        For i As Integer = 0 To Form1.DataGridView1.RowCount - 1
                            osszmennyiseg_benz += Form1.DataGridView1.Rows(i).Cells("mennyiseg").Value
                        Next

                        Dim osszmennyiseg_auto As Double = 0
                        For i As Integer = 0 To Form1.DataGridView3.RowCount - 1
                            osszmennyiseg_auto += Form1.DataGridView3.Rows(i).Cells("mennyiseg").Value
                        Next

                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Tankolások mennyisége"
                        UjItem.SubItems.Add("Benzin: " & osszmennyiseg_benz & " liter")
                        UjItem.SubItems.Add("Autógáz: " & osszmennyiseg_auto & " liter")

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    Catch
                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Tankolások mennyisége"
                        UjItem.SubItems.Add("NINCS ADAT")

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    End Try

                    'Tankolások összege
                    Try
                        ' The same row loop is repeated over the összeg column for spending. Each
                        ' grid gets its own total, shown in its own sub-item.
                        Dim osszeg_benz As Double = 0
                        For i As Integer = 0 To Form1.DataGridView1.RowCount - 1
                            osszeg_benz += Form1.DataGridView1.Rows(i).Cells("összeg").Value
                        Next

                        Dim osszeg_auto As Double = 0
                        For i As Integer = 0 To Form1.DataGridView3.RowCount - 1
                            osszeg_auto += Form1.DataGridView3.Rows(i).Cells("összeg").Value
                        Next

                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Tankolások összege"
                        ' Math.Round to 0 decimals drops fractions before currency formatting, and
                        ' Replace then removes the ,00 tail that cultures with a comma decimal
                        ' separator produce. For example, 48213.6 becomes 48214 shown in the
                        ' culture's currency form without decimals.
                        UjItem.SubItems.Add("Benzin: " & Math.Round(osszeg_benz, 0).ToString("c").Replace(",00", ""))
                        UjItem.SubItems.Add("Autógáz: " & Math.Round(osszeg_auto, 0).ToString("c").Replace(",00", ""))

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group

                    Catch

                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Tankolások összege"
                        UjItem.SubItems.Add("NINCS ADAT")

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    End Try

                    'Megtett út
                    Try
                        ' The query skips the grid's new-row placeholder. Max and Min each run it
                        ' again, because LINQ queries run only when used. On a grid with no data
                        ' rows, Max throws InvalidOperationException and the whole distance row
                        ' becomes NINCS ADAT, even if the other grid has readings.
                        Dim megtettut_benz = From dr As DataGridViewRow In Form1.DataGridView1.Rows() Where dr.IsNewRow = False Select CInt(dr.Cells("kmora").Value)
                        Dim maxut_benz = megtettut_benz.Max
                        Dim minut_benz = megtettut_benz.Min

                        Dim megtettut_auto = From dr As DataGridViewRow In Form1.DataGridView3.Rows() Where dr.IsNewRow = False Select CInt(dr.Cells("kmora").Value)
                        Dim maxut_auto = megtettut_auto.Max
                        Dim minut_auto = megtettut_auto.Min

                        ' The nested tests pick the highest of both maxima and the lowest of both
                        ' minima. For example, DataGridView1 readings from 50000 to 52000 and
                        ' DataGridView3 readings from 50500 to 53000 fall to the else path. There
                        ' 50000 is at most 50500, so the result is 53000 minus 50000, which gives
                        ' 3000 km.
                        If maxut_benz >= maxut_auto Then
                            If minut_benz <= minut_auto Then
                                Dim UjItem As New ListViewItem
                                UjItem.Text = "Megtett út"
                                UjItem.SubItems.Add((maxut_benz - minut_benz) & " km")

                                ListView1.Items.Add(UjItem)
                                UjItem.Group = group
                            Else
                                Dim UjItem As New ListViewItem
                                UjItem.Text = "Megtett út"
                                UjItem.SubItems.Add((maxut_benz - minut_auto) & " km")

                                ListView1.Items.Add(UjItem)
                                UjItem.Group = group
                            End If
                        Else
                            If minut_benz <= minut_auto Then
                                Dim UjItem As New ListViewItem
                                UjItem.Text = "Megtett út"
                                UjItem.SubItems.Add((maxut_auto - minut_benz) & " km")

                                ListView1.Items.Add(UjItem)
                                UjItem.Group = group
                            Else
                                Dim UjItem As New ListViewItem
                                UjItem.Text = "Megtett út"
                                UjItem.SubItems.Add((maxut_auto - minut_auto) & " km")

                                ListView1.Items.Add(UjItem)
                                UjItem.Group = group
                            End If
                        End If

                    Catch
                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Megtett út"
                        UjItem.SubItems.Add("NINCS ADAT")

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    End Try

                    'KM költség
                    Try
                        ' The spending totals are computed again here instead of reusing the
                        ' earlier block's values, because those were local to that Try.
                        Dim osszeg_benz As Double = 0
                        For i As Integer = 0 To Form1.DataGridView1.RowCount - 1
                            osszeg_benz += Form1.DataGridView1.Rows(i).Cells("összeg").Value
                        Next

                        Dim osszeg_auto As Double = 0
                        For i As Integer = 0 To Form1.DataGridView3.RowCount - 1
                            osszeg_auto += Form1.DataGridView3.Rows(i).Cells("összeg").Value
                        Next

                        ' TextBox20 holds the distance as text from Form1. Removing the km suffix
                        ' turns 1200 km into 1200, and the phrase kevés adat becomes 0, which
                        ' gives the infinity case handled below. Any other non-numeric text fails
                        ' to convert at the division and lands in the catch.
                        Dim osszut_szoveg As String = Form1.TextBox20.Text.Replace(" km", "").Replace("kevés adat", "0")

                        Dim UjItem As New ListViewItem
                        UjItem.Text = "KM költség"
                        ' The distance string is converted to a number for the division. For
                        ' example, 48000 spent over 1200 km gives 40 per km, shown as currency
                        ' with two decimals. A distance of 0 gives infinity rather than an
                        ' exception. The replace turns the culture's infinity symbol into
                        ' NINCS ADAT.
                        UjItem.SubItems.Add(Math.Round((osszeg_benz + osszeg_auto) / osszut_szoveg, 2).ToString("c").Replace(System.Globalization.NumberFormatInfo.CurrentInfo.PositiveInfinitySymbol, "NINCS ADAT"))

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    Catch
                        Dim UjItem As New ListViewItem
                        UjItem.Text = "KM költség"
                        UjItem.SubItems.Add("NINCS ADAT")

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    End Try

                    'Üzemanyagár Min:
                    Try
                        ' CInt rounds to the nearest whole number with halves to even, so a price
                        ' of 412.5 becomes 412 and 413.5 becomes 414 before Min. The minimum shown
                        ' is therefore a whole number.
                        Dim benzmin = From dr As DataGridViewRow In Form1.DataGridView1.Rows() Where dr.IsNewRow = False Select CInt(dr.Cells("literenkent").Value)
                        Dim min_benz = benzmin.Min

                        Dim automin = From dr As DataGridViewRow In Form1.DataGridView3.Rows() Where dr.IsNewRow = False Select CInt(dr.Cells("literenkent").Value)
                        Dim min_auto = automin.Min

                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Üzemanyagár Min"
                        ' An Integer formatted as currency gets the culture's decimal places, and
                        ' Replace strips the ,00 that cultures with a comma separator add.
                        UjItem.SubItems.Add("Benzin: " & min_benz.ToString("c").Replace(",00", ""))
                        UjItem.SubItems.Add("Autógáz: " & min_auto.ToString("c").Replace(",00", ""))

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    Catch
                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Üzemanyagár Min"
                        UjItem.SubItems.Add("NINCS ADAT")

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    End Try

                    'Üzemanyagár Max
                    Try
                        ' Built the same way as the minimum block, with the same CInt rounding. A
                        ' grid with no data rows makes Max throw and shows NINCS ADAT.
                        Dim benzmax = From dr As DataGridViewRow In Form1.DataGridView1.Rows() Where dr.IsNewRow = False Select CInt(dr.Cells("literenkent").Value)
                        Dim max_benz = benzmax.Max

                        Dim automax = From dr As DataGridViewRow In Form1.DataGridView3.Rows() Where dr.IsNewRow = False Select CInt(dr.Cells("literenkent").Value)
                        Dim max_auto = automax.Max

                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Üzemanyagár Max"
                        UjItem.SubItems.Add("Benzin: " & max_benz.ToString("c").Replace(",00", ""))
                        UjItem.SubItems.Add("Autógáz: " & max_auto.ToString("c").Replace(",00", ""))

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    Catch
                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Üzemanyagár Max"
                        UjItem.SubItems.Add("NINCS ADAT")

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    End Try

                    'Átlagfogyasztás
                    Try
                        ' The distance text is cleaned exactly as in the cost block, so kevés adat
                        ' becomes 0 and leads to the NaN or infinity cases in the division.
                        Dim osszut As String = Form1.TextBox20.Text.Replace(" km", "").Replace("kevés adat", "0")
                        Dim osszmennyiseg_benz As Double = 0
                        For i As Integer = 0 To Form1.DataGridView1.RowCount - 1
                            osszmennyiseg_benz += Form1.DataGridView1.Rows(i).Cells("mennyiseg").Value
                        Next

                        Dim osszmennyiseg_auto As Double = 0
                        For i As Integer = 0 To Form1.DataGridView3.RowCount - 1
                            osszmennyiseg_auto += Form1.DataGridView3.Rows(i).Cells("mennyiseg").Value
                        Next

                        ' Only the first data row's mennyiseg from each grid is taken, and it is
                        ' subtracted from that grid's total. The String is converted to a number
                        ' in the subtraction. If either grid has no data rows, First throws
                        ' InvalidOperationException and the row shows NINCS ADAT.
                        Dim benz1 = From dr As DataGridViewRow In Form1.DataGridView1.Rows() Where dr.IsNewRow = False Select CStr(dr.Cells("mennyiseg").Value)

                        Dim benz = benz1.First
                        Dim gaz1 = From dr As DataGridViewRow In Form1.DataGridView3.Rows() Where dr.IsNewRow = False Select CStr(dr.Cells("mennyiseg").Value)

                        Dim gaz = gaz1.First

                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Átlagfogyasztás"
                        ' For example, DataGridView1 totals 150 litres with a first row of 40,
                        ' DataGridView3 totals 300 with a first row of 60, and the distance is
                        ' 3500. That gives (110 + 240) / 3500 * 100 = 10 l/100km.
                        Dim szov As String = (Math.Round(((osszmennyiseg_benz - benz) + (osszmennyiseg_auto - gaz)) / osszut * 100, 2)) & " l/100km"
                        ' With 0 km and nothing left after the subtraction, 0 / 0 gives NaN rather
                        ' than an exception. The replace shows the culture's NaN symbol as
                        ' NINCS ADAT.
                        UjItem.SubItems.Add(szov.Replace(System.Globalization.NumberFormatInfo.CurrentInfo.NaNSymbol & " l/100km", "NINCS ADAT"))

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    Catch
                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Átlagfogyasztás"
                        UjItem.SubItems.Add("NINCS ADAT")

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    End Try

                    'Egyéb üzemanyagosoknál
                Else
                    'Tankolások száma
                    Try
                        ' For any Hajtóanyag other than Autógáz, only DataGridView1 is read, and
                        ' each statistic fills a single sub-item without Benzin or Autógáz labels.
                        Dim dbc As Integer = Form1.DataGridView1.Rows.Count

                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Tankolások száma"
                        UjItem.SubItems.Add(dbc & " db")

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    Catch
                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Tankolások száma"
                        UjItem.SubItems.Add("NINCS ADAT")

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    End Try

                    'Tankolások mennyisége
                    Try
                        ' The total adds every mennyiseg cell in DataGridView1 and shows it with
                        ' no rounding, so fractional litres appear as they are.
                        Dim osszmennyiseg As Double = 0
                        For i As Integer = 0 To Form1.DataGridView1.RowCount - 1
                            osszmennyiseg += Form1.DataGridView1.Rows(i).Cells("mennyiseg").Value
                        Next

                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Tankolások mennyisége"
                        UjItem.SubItems.Add(osszmennyiseg & " liter")

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    Catch
                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Tankolások mennyisége"
                        UjItem.SubItems.Add("NINCS ADAT")

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    End Try

                    'Tankolások összege
                    Try
                        ' Rounded to whole units and stripped of the ,00 tail in the same way as
                        ' the Autógáz branch.
                        Dim osszeg As Double = 0
                        For i As Integer = 0 To Form1.DataGridView1.RowCount - 1
                            osszeg += Form1.DataGridView1.Rows(i).Cells("összeg").Value
                        Next

                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Tankolások összege"
                        UjItem.SubItems.Add(Math.Round(osszeg, 0).ToString("c").Replace(",00", ""))

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group

                    Catch

                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Tankolások összege"
                        UjItem.SubItems.Add("NINCS ADAT")

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    End Try

                    'Megtett út
                    Try
                        Dim osszeg As Double = 0
                        For i As Integer = 0 To Form1.DataGridView1.RowCount - 1
                            osszeg += Form1.DataGridView1.Rows(i).Cells("összeg").Value
                        Next

                        ' The distance is the gap between the highest and lowest kmora. For
                        ' example, readings of 80000, 80650 and 81400 give 1400 km. With no data
                        ' rows, Max throws and the catch shows NINCS ADAT.
                        Dim megtettut = From dr As DataGridViewRow In Form1.DataGridView1.Rows() Where dr.IsNewRow = False Select CInt(dr.Cells("kmora").Value)
                        Dim maxut = megtettut.Max
                        Dim minut = megtettut.Min

                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Megtett út"
                        UjItem.SubItems.Add((maxut - minut) & " km")

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group

                    Catch

                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Megtett út"
                        UjItem.SubItems.Add("NINCS ADAT")

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    End Try

                    'KM költség
                    Try
                        ' The total spent in DataGridView1 is divided by the distance in
                        ' TextBox20, not by the kmora spread computed just above.
                        Dim osszeg As Double = 0
                        For i As Integer = 0 To Form1.DataGridView1.RowCount - 1
                            osszeg += Form1.DataGridView1.Rows(i).Cells("összeg").Value
                        Next

                        Dim osszut_szoveg As String = Form1.TextBox20.Text.Replace(" km", "").Replace("kevés adat", "0")

                        Dim UjItem As New ListViewItem
                        UjItem.Text = "KM költség"
                        ' For example, 60000 over 1500 km gives 40, shown as currency with two
                        ' decimals. A distance of 0 gives infinity, which the culture's infinity
                        ' symbol replacement turns into NINCS ADAT.
                        UjItem.SubItems.Add(Math.Round(osszeg / osszut_szoveg, 2).ToString("c").Replace(System.Globalization.NumberFormatInfo.CurrentInfo.PositiveInfinitySymbol, "NINCS ADAT"))

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    Catch
                        Dim UjItem As New ListViewItem
                        UjItem.Text = "KM költség"
                        UjItem.SubItems.Add("NINCS ADAT")

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    End Try

                    'Üzemanyagár Min:
                    Try
                        ' CInt rounds each per-litre price to a whole number before Min, so the
                        ' displayed minimum has no fractional part.
                        Dim benzmin = From dr As DataGridViewRow In Form1.DataGridView1.Rows() Where dr.IsNewRow = False Select CInt(dr.Cells("literenkent").Value)
                        Dim min_benz = benzmin.Min

                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Üzemanyagár Min"
                        UjItem.SubItems.Add(min_benz.ToString("c").Replace(",00", ""))

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    Catch
                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Üzemanyagár Min"
                        UjItem.SubItems.Add("NINCS ADAT")

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    End Try

                    'Üzemanyagár Max
                    Try
                        Dim benzmax = From dr As DataGridViewRow In Form1.DataGridView1.Rows() Where dr.IsNewRow = False Select CInt(dr.Cells("literenkent").Value)
                        Dim max_benz = benzmax.Max

                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Üzemanyagár Max"
                        UjItem.SubItems.Add(max_benz.ToString("c").Replace(",00", ""))

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    Catch
                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Üzemanyagár Max"
                        UjItem.SubItems.Add("NINCS ADAT")

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    End Try

                    'Átlagfogyasztás
                    Try

                        ' kevés adat becomes 0, so with no distance the division gives infinity or
                        ' NaN. Only a NaN result is replaced below.
                        Dim osszut As String = Form1.TextBox20.Text.Replace(" km", "").Replace("kevés adat", "0")

                        Dim osszmennyiseg As Double = 0

                        For i As Integer = 0 To Form1.DataGridView1.RowCount - 1

                            osszmennyiseg += Form1.DataGridView1.Rows(i).Cells("mennyiseg").Value
                        Next

                        ' The first data row's mennyiseg is left out of the total. With no data
                        ' rows, First throws and the row becomes NINCS ADAT.
                        Dim benz1 = From dr As DataGridViewRow In Form1.DataGridView1.Rows() Where dr.IsNewRow = False Select CStr(dr.Cells("mennyiseg").Value)

                        Dim benz = benz1.First
                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Átlagfogyasztás"
                        ' For example, a total of 200 litres with a first row of 50 over 2000 km
                        ' gives 150 / 2000 * 100 = 7.5 l/100km.
                        Dim szov As String = (Math.Round(((osszmennyiseg - benz)) / osszut * 100, 2)) & " l/100km"
                        UjItem.SubItems.Add(szov.Replace(System.Globalization.NumberFormatInfo.CurrentInfo.NaNSymbol & " l/100km", "NINCS ADAT"))

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    Catch
                        Dim UjItem As New ListViewItem
                        UjItem.Text = "Átlagfogyasztás"
                        UjItem.SubItems.Add("NINCS ADAT")

                        ListView1.Items.Add(UjItem)
                        UjItem.Group = group
                    End Try

                End If

            End If
        Next
        ListView1.EndUpdate()
    End Sub

    Private Sub Tovabbi_Statisztika_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The progress bar is hidden because it is used only in the all-vehicles mode started by
        ' ToolStripButton5.
        ToolStripProgressBar1.Visible = False
        ' Opening the form always starts at the first vehicle and moves Form1's selection there
        ' too. Setting index 0 needs at least one item in the combo, otherwise the setter throws.
        Form1.ComboBox1.SelectedIndex = 0
        ' Addition binds tighter than &, so the zero-based index plus one is computed before
        ' joining. Index 0 of 4 items shows 1 / 4.
        ToolStripLabel1.Text = Form1.ComboBox1.SelectedIndex + 1 & " / " & Form1.ComboBox1.Items.Count.ToString

        ' At the first vehicle the two backward buttons, ToolStripButton1 and ToolStripButton2,
        ' start disabled.
        ToolStripButton1.Enabled = False
        ToolStripButton2.Enabled = False

        ' With one vehicle or none there is nothing to browse, so the forward buttons and
        ' ToolStripButton5 are disabled and the status strip is hidden. Otherwise only
        ' ToolStripButton5 and the strip are switched on, and ToolStripButton3 and
        ' ToolStripButton4 keep whatever state they already have.
        If Form1.ComboBox1.Items.Count <= 1 Then
            ToolStripButton3.Enabled = False
            ToolStripButton4.Enabled = False
            ToolStripButton5.Enabled = False
            StatusStrip1.Visible = False
        Else
            ToolStripButton5.Enabled = True
            StatusStrip1.Visible = True
        End If

        ' Clear drops both items and columns, so the list is empty before AdatokBetoltese rebuilds
        ' the columns and adds this vehicle's group.
        ListView1.Clear()

        AdatokBetoltese()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Moves one vehicle forward. It relies on the button being disabled at the last vehicle,
        ' because setting an index past the end of the combo throws.
        Form1.ComboBox1.SelectedIndex = Form1.ComboBox1.SelectedIndex + 1

        ToolStripLabel1.Text = Form1.ComboBox1.SelectedIndex + 1 & " / " & Form1.ComboBox1.Items.Count.ToString

        ' Once the view has moved forward there is always an earlier vehicle, so both backward
        ' buttons are enabled.
        ToolStripButton1.Enabled = True
        ToolStripButton2.Enabled = True

        ' The Integer is compared numerically with the string from ToString. For example, reaching
        ' index 3 of 4 items makes 4 equal 4, and the forward buttons are disabled.
        If Form1.ComboBox1.SelectedIndex + 1 = Form1.ComboBox1.Items.Count.ToString Then
            ToolStripButton3.Enabled = False
            ToolStripButton4.Enabled = False
        End If

        ' Single-vehicle browsing replaces the list each time instead of adding another group.
        ListView1.Clear()

        AdatokBetoltese()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Guard at the first vehicle: the buttons are disabled and the index is left unchanged, so
        ' it never goes below zero.
        If Form1.ComboBox1.SelectedIndex = 0 Then
            ToolStripButton1.Enabled = False
            ToolStripButton2.Enabled = False
            Exit Sub
        End If

        Form1.ComboBox1.SelectedIndex = Form1.ComboBox1.SelectedIndex - 1
        ToolStripLabel1.Text = Form1.ComboBox1.SelectedIndex + 1 & " / " & Form1.ComboBox1.Items.Count.ToString

        ' Moving backward always leaves a later vehicle, so the forward buttons come back on.
        ToolStripButton3.Enabled = True
        ToolStripButton4.Enabled = True

        ListView1.Clear()

        AdatokBetoltese()

        ' Checked again after the step, so reaching index 0 disables both backward buttons without
        ' needing another click.
        If Form1.ComboBox1.SelectedIndex = 0 Then
            ToolStripButton1.Enabled = False
            ToolStripButton2.Enabled = False
        End If

    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        ' Jumps straight to the last index. The forward buttons are disabled and the backward ones
        ' enabled because at least one earlier vehicle exists whenever this button is active.
        Form1.ComboBox1.SelectedIndex = Form1.ComboBox1.Items.Count - 1
        ToolStripLabel1.Text = Form1.ComboBox1.SelectedIndex + 1 & " / " & Form1.ComboBox1.Items.Count.ToString

        ToolStripButton3.Enabled = False
        ToolStripButton4.Enabled = False

        ToolStripButton1.Enabled = True
        ToolStripButton2.Enabled = True

        ListView1.Clear()

        AdatokBetoltese()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Jumps to the first vehicle, mirroring ToolStripButton4, with the enabled states swapped.
        Form1.ComboBox1.SelectedIndex = 0
        ToolStripLabel1.Text = Form1.ComboBox1.SelectedIndex + 1 & " / " & Form1.ComboBox1.Items.Count.ToString

        ToolStripButton3.Enabled = True
        ToolStripButton4.Enabled = True

        ToolStripButton1.Enabled = False
        ToolStripButton2.Enabled = False

        ListView1.Clear()

        AdatokBetoltese()
    End Sub

    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        ' In normal layout the list starts at y=28 with height 460. For printing it starts at 0
        ' and is 28 pixels taller, so its bottom edge stays at 488.
        ListView1.Location = New Point(0, 0)
        ListView1.Size = New Size(574, 488)

        ' PrintAction is set to send the image of the form straight to the printer, not to a
        ' preview or file.
        PrintForm1.PrintAction = PrintAction.PrintToPrinter
        PrintForm1.Print()

        ' These values must match the normal layout used elsewhere, where ToolStripButton5's Else
        ' branch also sets height 460.
        ListView1.Location = New Point(0, 28)
        ListView1.Size = New Size(574, 460)
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        ' The button's text holds the mode. One text starts the all-vehicles view and the other
        ' returns to browsing one vehicle at a time. Changing either caption string here changes
        ' which branch runs.
        If ToolStripButton5.Text = "Összes gépkocsi megtekintése" Then

            ToolStripProgressBar1.Visible = True
            ToolStripProgressBar1.Value = 0
            PrintToolStripButton.Enabled = False

            ' Navigation and printing are disabled while all vehicles are shown, because the list
            ' no longer matches a single combo position.
            ToolStripButton3.Enabled = False
            ToolStripButton4.Enabled = False
            ToolStripButton1.Enabled = False
            ToolStripButton2.Enabled = False
            ToolStripLabel1.Text = "1 / " & Form1.ComboBox1.Items.Count.ToString

            ToolStripButton5.Text = "Megtekintés egyenként"
            ToolStripButton5.Image = My.Resources.vissza

            ' The list is cleared once before the loop and not between vehicles, so every
            ' AdatokBetoltese call adds its group to the same list. The height shrinks to 416
            ' while the strip is shown.
            ListView1.Clear()
            ListView1.Size = New Size(574, 416)

            ' Starting from index 0 makes the loop visit every combo item in order.
            Form1.ComboBox1.SelectedIndex = 0

' Loop head reached again through GoTo. The status label names the vehicle about to be loaded,
' using the combo's current text.
kovetkezo_auto: ToolStripStatusLabel1.Text = "  Adatok betöltése - " & Form1.ComboBox1.Text

            ' Each vehicle adds 100 / (count + 1), rounded to a whole number when stored. For
            ' example, with 3 vehicles each adds 25, reaching 75 after the last load, and the
            ' finishing branch then sets 100.
            ToolStripProgressBar1.Value += 100 / (Form1.ComboBox1.Items.Count + 1)

            ' Refresh repaints the form now, so the label and progress bar update before the load
            ' blocks the UI thread.
            Refresh()

            AdatokBetoltese()

            ' The loop continues while the index is before the last item and stops after the final
            ' vehicle has been added.
            If (Form1.ComboBox1.SelectedIndex < Form1.ComboBox1.Items.Count - 1) Then

                Form1.ComboBox1.SelectedIndex += 1

                GoTo kovetkezo_auto
            Else

                ' The finishing state sets the bar to the full value regardless of how the rounded
                ' steps added up.
                ToolStripStatusLabel1.Text = "  Adatok betöltése kész!"
                ToolStripProgressBar1.Value = 100
                Refresh()
                Exit Sub

            End If

        Else

            ' Returning to single-vehicle browsing hides and resets the progress bar, clears the
            ' status text and restores the caption that selects the other branch.
            ToolStripProgressBar1.Visible = False
            ToolStripProgressBar1.Value = 0
            ToolStripStatusLabel1.Text = ""
            ToolStripButton5.Text = "Összes gépkocsi megtekintése"
            ToolStripButton5.Image = My.Resources.Add_256

            PrintToolStripButton.Enabled = True

            ' Browsing restarts at the first vehicle, so the backward buttons are disabled and the
            ' forward ones depend on whether more than one vehicle exists.
            Form1.ComboBox1.SelectedIndex = 0
            ToolStripLabel1.Text = Form1.ComboBox1.SelectedIndex + 1 & " / " & Form1.ComboBox1.Items.Count.ToString
            ToolStripButton1.Enabled = False
            ToolStripButton2.Enabled = False
            If Form1.ComboBox1.Items.Count > 1 Then
                ToolStripButton3.Enabled = True
                ToolStripButton4.Enabled = True
            Else
                ToolStripButton3.Enabled = False
                ToolStripButton4.Enabled = False
            End If

            ' The combined list is cleared and the height goes back to 460 before the first
            ' vehicle is loaded on its own.
            ListView1.Clear()
            ListView1.Size = New Size(574, 460)
            AdatokBetoltese()
        End If
    End Sub

End Class
