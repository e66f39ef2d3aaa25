' Builds a read-only data sheet for the vehicle whose identifier is in Form1.TextBox46 when the
' form loads, reading everything from Form1's default instance, so Form1 must already be filled
' in. The image and the per-vehicle alapadatok.xml come from a folder named by Form1.TextBox46.
' The group captions and the layout choice come from an alapadatok.xml in the folder named by
' Form1.ComboBox1. The remaining boxes copy values shown on Form1. Only the final block is guarded
' by Try; failures in the earlier XML reads leave the handler.
Imports System.IO

Partial Public Class Adatlap
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows car.jpg from the vehicle's folder, or the built-in fallback image when that file is
    ''' absent.
    ''' </summary>
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox28 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox35 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox46 As System.Windows.Forms.TextBox

    Private Sub Adatlap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        '' CÍMSOR NÉV BEÁLLÍTÁSA
        Me.Text = Form1.TextBox46.Text & " rendszámú gépkocsi adatlapja"

        '' AUTÓ KÉP BETÖLTÉSE

        If File.Exists(Application.StartupPath & "\" & Form1.TextBox46.Text & "\car.jpg") Then
            ' Both branches set the same stretch mode and border, so only the image source
            ' differs.
            PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
            PictureBox1.BorderStyle = BorderStyle.Fixed3D
            ' The image is copied out of the stream, so it stays valid once the stream is closed.
            Using imagetoloadstream As New FileStream(Application.StartupPath & "\" & Form1.TextBox46.Text & "\car.jpg", FileMode.Open, FileAccess.Read)
                PictureBox1.Image = New Bitmap(Image.FromStream(imagetoloadstream))
            End Using
        Else
            PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
            PictureBox1.BorderStyle = BorderStyle.Fixed3D
            ' Used only when File.Exists is false; a car.jpg that exists but cannot be decoded
            ' raises instead.
            PictureBox1.Image = My.Resources.nincskep
        End If

        '' ADAT KIJELZÉS ALAPJA
        If Form1.ToolStripComboBox2.SelectedItem = Nothing Then
            '' ÖSSZES ADAT ALAPJÁN
            Dim xmlfile As String = Application.StartupPath & "\" & Form1.ComboBox1.Text & "\alapadatok.xml"
            ' This load is outside any Try, so a missing or malformed file raises out of the
            ' handler before the later steps run.
            Dim carmonitorDoc As XDocument = XDocument.Load(xmlfile)

            ' Each Carmonitor element with children overwrites the caption, so the last one wins.
            ' A missing Hajtóanyag child makes Element return Nothing and .Value raise.
            For Each alapadat In carmonitorDoc.Descendants("Carmonitor")
                If alapadat.HasElements Then
                    GroupBox1.Text = "Összes adat alapján - " & alapadat.Element("Hajtóanyag").Value
                End If
            Next
        Else
            Dim xmlfile As String = Application.StartupPath & "\" & Form1.ComboBox1.Text & "\alapadatok.xml"
            Dim carmonitorDoc As XDocument = XDocument.Load(xmlfile)

            For Each alapadat In carmonitorDoc.Descendants("Carmonitor")
                If alapadat.HasElements Then
                    ' The selected item is joined into the caption with &, giving for example
                    ' "<item> alapján - <Hajtóanyag value>".
                    GroupBox1.Text = Form1.ToolStripComboBox2.SelectedItem & " alapján - " & alapadat.Element("Hajtóanyag").Value
                End If
            Next
        End If

        '' alapadatok megjelenítése
        Dim xmlfile1 As String = Application.StartupPath & "\" & Form1.ComboBox1.Text & "\alapadatok.xml"
        ' The same ComboBox1-folder file is loaded again to choose the layout.
        Dim carmonitorDoc1 As XDocument = XDocument.Load(xmlfile1)

        ' Declared outside the Try so the later block can assign them.
        Dim xmlfile3 As String
        Dim carmonitorDoc3 As XDocument

        For Each alapadat In carmonitorDoc1.Descendants("Carmonitor")
            If alapadat.HasElements Then
                ' An exact, case-sensitive match on "Autógáz" picks the tall layout; any other
                ' value, including extra spaces, picks the short one.
                If alapadat.Element("Hajtóanyag").Value = "Autógáz" Then
                    '' hajtóanyag megjelenítése
                    If Form1.ToolStripComboBox2.SelectedItem = Nothing Then
                        '' ÖSSZES ADAT ALAPJÁN
                        GroupBox3.Text = "Összes adat alapján - Benzin"
                        ' The tall layout is 110 pixels taller than the short one (731 against
                        ' 621). Both buttons move down by 114 (613 against 499, 658 against 544)
                        ' to sit below the extra group.
                        Me.Size = New System.Drawing.Size(506, 731)
                        Me.MaximumSize = New System.Drawing.Size(506, 731)

                        Me.Button2.Location = New Point(389, 613)
                        Me.Button3.Location = New Point(389, 658)


                        ' Fills the GroupBox3 fields from Form1 in the order 35←32, 34←37, 33←36,
                        ' 32←33, 31←34; these boxes are filled only on the Autógáz path.
                        Me.TextBox35.Text = Form1.TextBox32.Text

                        Me.TextBox34.Text = Form1.TextBox37.Text
                        Me.TextBox33.Text = Form1.TextBox36.Text

                        Me.TextBox32.Text = Form1.TextBox33.Text
                        Me.TextBox31.Text = Form1.TextBox34.Text
                    Else
                        ' Same as the branch above except for the caption prefix, which comes from
                        ' the selected item.
                        GroupBox3.Text = Form1.ToolStripComboBox2.SelectedItem & " alapján - Benzin"
                        Me.Size = New System.Drawing.Size(506, 731)
                        Me.MaximumSize = New System.Drawing.Size(506, 731)

                        Me.Button2.Location = New Point(389, 613)
                        Me.Button3.Location = New Point(389, 658)

                        Me.TextBox35.Text = Form1.TextBox32.Text

                        Me.TextBox34.Text = Form1.TextBox37.Text
                        Me.TextBox33.Text = Form1.TextBox36.Text

                        Me.TextBox32.Text = Form1.TextBox33.Text
                        Me.TextBox31.Text = Form1.TextBox34.Text
                    End If
                Else
                    ' Without Autógáz the form is limited to 621 pixels, and GroupBox3's boxes
                    ' keep their designer values.
                    Me.Size = New System.Drawing.Size(506, 621)
                    Me.MaximumSize = New System.Drawing.Size(506, 621)

                    Me.Button2.Location = New Point(389, 499)
                    Me.Button3.Location = New Point(389, 544)

                End If
            End If
        Next
        ' Any exception in this block, such as a missing file, a missing element or a missing
        ' attribute, is reported. Boxes filled before the failure keep their values and the rest
        ' stay as designed.
        Try
            ' Unlike the earlier reads, this file comes from the folder named by Form1.TextBox46.
            xmlfile3 = Application.StartupPath & "\" & Form1.TextBox46.Text & "\alapadatok.xml"
            carmonitorDoc3 = XDocument.Load(xmlfile3)

            For Each alapadat In carmonitorDoc3.Descendants("Carmonitor")
                If alapadat.HasAttributes Then
                    TextBox46.Text = alapadat.Attribute("Rendszám").Value
                End If
                If alapadat.HasElements Then
                    TextBox1.Text = alapadat.Element("Gyártó").Value
                    TextBox2.Text = alapadat.Element("Típus").Value
                    TextBox3.Text = alapadat.Element("Szín").Value
                    TextBox4.Text = alapadat.Element("Gyártva").Value
                    TextBox5.Text = alapadat.Element("Tulaj").Value
                    TextBox6.Text = alapadat.Element("Alvázsz").Value
                    TextBox7.Text = alapadat.Element("Motorsz").Value
                    TextBox8.Text = alapadat.Element("Hajtóanyag").Value
                    TextBox9.Text = alapadat.Element("Műszaki").Value
                    TextBox10.Text = alapadat.Element("Vizsgahelye").Value
                    ' " km" is appended to the raw text, so an empty element shows " km".
                    TextBox11.Text = alapadat.Element("Olajcsere").Value & " km"
                    TextBox12.Text = alapadat.Element("OlajKM").Value & " km"
                    TextBox13.Text = alapadat.Element("Olajtipusa").Value

                    ' The choice depends on Form1.TextBox10 matching "Láncos hajtás" exactly. In
                    ' that case the first value gets no unit and the second box shows "---".
                    If Form1.TextBox10.Text = "Láncos hajtás" Then
                        TextBox14.Text = alapadat.Element("Vezérműszíj").Value
                        TextBox15.Text = "---"
                    Else
                        TextBox14.Text = alapadat.Element("Vezérműszíj").Value & " km"
                        TextBox15.Text = alapadat.Element("VezérműszíjKM").Value & " km"
                    End If

                    ' Produces two lines: the type, then a space and "size1/size2 size3", for
                    ' example " 205/55 16" when the three elements hold 205, 55 and 16.
                    TextBox16.Text = alapadat.Element("Gumitípus").Value & vbNewLine & " " &
                                     alapadat.Element("Gumiméret1").Value & "/" &
                                     alapadat.Element("Gumiméret2").Value & " " &
                                     alapadat.Element("Gumiméret3").Value
                    TextBox17.Text = alapadat.Element("Kötbizt").Value
                    TextBox18.Text = alapadat.Element("KötbiztBónusz").Value
                    TextBox19.Text = alapadat.Element("KötbiztFizetés").Value
                    Try
                        ' If reading the setting throws, the amount gets " Ft" instead. If
                        ' KötbiztÖsszeg itself is missing, the Catch also throws and the outer
                        ' handler reports it.
                        Dim penznem As String = GoogleMap.ReadINI(Application.StartupPath & "\Beallitasok.ini", "CMsettings", "set02")
                        TextBox20.Text = alapadat.Element("KötbiztÖsszeg").Value & " " & penznem
                    Catch
                        TextBox20.Text = alapadat.Element("KötbiztÖsszeg").Value & " Ft"
                    End Try
                    ' Copies both colour and text so these boxes look the same as on Form1.
                    TextBox21.BackColor = Form1.TextBox9.BackColor
                    TextBox21.Text = Form1.TextBox9.Text
                    TextBox22.BackColor = Form1.TextBox6.BackColor
                    TextBox22.Text = Form1.TextBox6.Text
                    TextBox23.BackColor = Form1.TextBox7.BackColor
                    TextBox23.Text = Form1.TextBox7.Text

                    ' These six boxes come from Form1 rather than the XML, but they are still
                    ' skipped when an earlier element lookup in this loop throws.
                    TextBox24.Text = Form1.TextBox12.Text
                    TextBox25.Text = Form1.TextBox19.Text

                    TextBox26.Text = Form1.TextBox20.Text
                    TextBox27.Text = Form1.TextBox21.Text
                    TextBox28.Text = Form1.TextBox22.Text
                    TextBox29.Text = Form1.TextBox23.Text

                End If
            Next
        Catch
            ' Boxes set before the failing line keep their values.
            MsgBox("Hiányos vagy helytelen adatok!", MsgBoxStyle.Exclamation)
        End Try

        ' Runs after the Try, so it applies even when the message box was shown.
        TextBox46.Text = Form1.TextBox46.Text

    End Sub


End Class
