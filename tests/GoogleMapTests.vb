Imports CarMonitor.My

<Collection("Ui")>
Public Class GoogleMapTests
    ''' <summary>
    ''' Each call goes through Seged.Fo, which disposes every open window first, so the map form
    ''' returned is a new default instance that reads the settings file again. The settings test
    ''' relies on this after it rewrites the ini.
    ''' </summary>
    Private Shared Function Terkep() As CarMonitor.GoogleMap
        Seged.Fo().TerkepToolStripMenuItem.PerformClick()
        Return MyProject.Forms.GoogleMap
    End Function

    <Fact>
    Public Sub A_kereses_a_hely_nevet_es_koordinatait_mutatja()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         ' While the Using block is open, the program's web requests go through
                         ' the local stub server via the default proxy. Dispose restores the
                         ' previous proxy.
                         Using New Kiszolgalo()
                             Dim ablak = Terkep()
                             ' Cleared so that the final Assert.Empty sees only message boxes
                             ' raised by the two searches.
                             Seged.Uzenetek.Clear()
                             ablak.txtVaros.Text = "Győr"
                             ablak.Button1.PerformClick()
                             ' The expected status has the form "name - latitude, longitude", with
                             ' four decimals for each coordinate.
                             Assert.Equal("Győr, Hungary - 47.6875, 17.6504", ablak.ToolStripStatusLabel1.Text)
                             ablak.txtVaros.Text = "Sehonnan"
                             ablak.Button1.PerformClick()
                             ' An unknown place leaves the status empty, and the assertion below
                             ' requires that no message box appears either.
                             Assert.Equal("", ablak.ToolStripStatusLabel1.Text)
                             Assert.Empty(Seged.Uzenetek)
                         End Using
                     End Sub)
    End Sub

    <Fact>
    Public Sub Az_utvonaltervezes_mindket_hely_koordinatait_mutatja()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         Using New Kiszolgalo()
                             Dim ablak = Terkep()
                             ablak.txtHonnan.Text = "Baja"
                             ablak.txtHova.Text = "Szeged"
                             ablak.Button2.PerformClick()
                             ' A route search joins the status parts of both places with " >>> ".
                             Assert.Equal("Baja, Hungary - 46.1803, 18.9543 >>> Szeged, Hungary - 46.2530, 20.1414", ablak.ToolStripStatusLabel1.Text)
                         End Using
                     End Sub)
    End Sub

    <Fact>
    Public Sub A_beallitasok_penznemet_es_sugot_adnak()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         Dim ini As String = Path.Combine(Seged.Mappa, "Beallitasok.ini")
                         ' The original bytes are kept so that the Finally block can restore the
                         ' file even when an assertion fails.
                         Dim eredeti As Byte() = File.ReadAllBytes(ini)
                         Try
                             File.WriteAllText(ini, "[CMsettings]" & vbCrLf & "set02=EUR" & vbCrLf & "set03=1" & vbCrLf)
                             Seged.Fo().AdatlapToolStripMenuItem.PerformClick()
                             ' 30000 is the KötbiztÖsszeg written by Seged.Auto, and the expected
                             ' text appends the set02 currency to it.
                             Assert.Equal("30000 EUR", MyProject.Forms.Adatlap.TextBox20.Text)
                             Dim ablak = Terkep()
                             Assert.NotEmpty(ablak.ToolTip1.GetToolTip(ablak.txtHova))
                             File.WriteAllText(ini, "[CMsettings]" & vbCrLf & "set02=Ft" & vbCrLf & "set03=0" & vbCrLf)
                             ' A new map form is needed here, because the tooltip only reflects
                             ' set03 when the form is created after the ini changes.
                             ablak = Terkep()
                             Assert.Empty(ablak.ToolTip1.GetToolTip(ablak.txtHova))
                         Finally
                             File.WriteAllBytes(ini, eredeti)
                         End Try
                     End Sub)
    End Sub
End Class
