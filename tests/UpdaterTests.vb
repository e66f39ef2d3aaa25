Imports CarMonitor.My

''' <summary>
''' xUnit runs tests that share the "Ui" collection one at a time, so these tests do not overlap on
''' the shared forms or on the Seged state they reset and read.
''' </summary>
<Collection("Ui")>
Public Class UpdaterTests
    ''' <summary>
    ''' Fajlok is the stub server's source tree. Tests take expected values from it, and they
    ''' restore the served copies from it after changing them.
    ''' </summary>
    Private Shared ReadOnly Fajlok As String = Path.Combine(Seged.Tarolo, "stubs", "server", "files")

    ''' <summary>
    ''' The updater is opened through the main form's menu item, like a user would open it. The
    ''' returned window is the default instance from MyProject.Forms, which that click is expected
    ''' to have shown.
    ''' </summary>
    Private Shared Function Frissito() As CarMonitor.Updater
        Seged.Fo().FrissitesToolStripMenuItem.PerformClick()
        Return MyProject.Forms.Updater
    End Function

    <Fact>
    Public Sub A_frissito_az_uj_verziot_mutatja_es_letolti()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         Using New Kiszolgalo()
                             Dim ablak = Frissito()
                             ' The expected version text and changelog are read from the same stub
                             ' files the server delivers, so editing those files does not break
                             ' the test.
                             Assert.Equal(File.ReadAllText(Path.Combine(Fajlok, "www.update-host.example", "update", "ver.upd")), ablak.TextBox2.Text)
                             Assert.Equal("Frissítésre van szükség!", ablak.TextBox4.Text)
                             Assert.Equal(File.ReadAllText(Path.Combine(Fajlok, "www.update-host.example", "update", "vertort.upd")), ablak.RichTextBox1.Text)

                             ' Any leftover file is removed and captured messages are cleared
                             ' before the click. The later asserts then see only this download's
                             ' result and file.
                             Dim cel As String = Path.Combine(Seged.Mappa, "telepito.zip")
                             File.Delete(cel)
                             Seged.Uzenetek.Clear()
                             Seged.Fajlnev = cel
                             ablak.btnDownload.PerformClick()
                             ' The download finishes in the background. DoEvents lets its
                             ' UI-thread callbacks run, and the 20-second limit makes a stalled
                             ' download fail at the assert instead of hanging.
                             Dim hatarido As Date = Date.Now.AddSeconds(20)
                             Do Until Seged.Uzenetek.Count > 0 OrElse Date.Now > hatarido
                                 Application.DoEvents()
                                 Threading.Thread.Sleep(20)
                             Loop
                             Assert.Equal({"Letöltés kész!"}, Seged.Uzenetek)
                             ' The saved bytes must match the stub server's copy of request.php_2
                             ' exactly.
                             Assert.Equal(File.ReadAllBytes(Path.Combine(Fajlok, "update-host.example", "request.php_2")), File.ReadAllBytes(cel))
                         End Using
                     End Sub)
    End Sub

    ''' <summary>
    ''' A program verziója sima négyrészes szám. A tesztben a futó program a tesztfuttató, ezért a
    ''' kiszolgált ver.upd az ő verzióját kapja.
    ''' </summary>
    <Fact>
    Public Sub Azonos_verzional_nincs_szukseg_frissitesre()
        ' The served version is overwritten with the running program's own ProductVersion, so both
        ' sides compare equal.
        Assert.Equal("1.0.0.0", FileVersionInfo.GetVersionInfo(GetType(CarMonitor.Updater).Assembly.Location).ProductVersion)
        Dim kiszolgalt As String = Path.Combine(Seged.Tarolo, "stubs", "server", "bin", "Debug", "files", "www.update-host.example", "update", "ver.upd")
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         File.WriteAllText(kiszolgalt, System.Windows.Forms.Application.ProductVersion)
                         Try
                             Using New Kiszolgalo()
                                 Assert.Equal("A legfrissebb verzióval rendelkezel!", Frissito().TextBox4.Text)
                             End Using
                         Finally
                             ' The original version file is restored even when the assert fails.
                             ' Otherwise later tests would see a matching version.
                             File.Copy(Path.Combine(Fajlok, "www.update-host.example", "update", "ver.upd"), kiszolgalt, True)
                         End Try
                     End Sub)
    End Sub

    ''' <summary>
    ''' A letöltés közben bezárt ablak megszakítja a letöltést: a félkész fájl törlődik. A
    ''' kiszolgált telepítő ehhez ideiglenesen nagy.
    ''' </summary>
    <Fact>
    Public Sub Bezaraskor_a_futo_letoltes_megszakad()
        ' Only the served copy under bin/Debug changes. The copy under Fajlok stays intact and is
        ' used to restore it.
        Dim kiszolgalt As String = Path.Combine(Seged.Tarolo, "stubs", "server", "bin", "Debug", "files", "update-host.example", "request.php_2")
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         ' The array's upper bound is 4*1024*1024-1, so it holds 4,194,304 zero
                         ' bytes. That is large enough for the download to still be running when
                         ' the window closes.
                         File.WriteAllBytes(kiszolgalt, New Byte(4 * 1024 * 1024 - 1) {})
                         Try
                             Using New Kiszolgalo()
                                 Dim ablak = Frissito()
                                 Dim cel As String = Path.Combine(Seged.Mappa, "telepito.zip")
                                 File.Delete(cel)
                                 Seged.Fajlnev = cel
                                 ' Az ablak bezárása a letöltés közben kerül sorra: az első kijelzés után, amikor a fájl már létezik.
                                 Dim zarva As Boolean = False
                                 ' Label4 changes many times during a download, so zarva makes
                                 ' sure Close is queued only once. BeginInvoke postpones the close
                                 ' until this handler has returned.
                                 AddHandler ablak.Label4.TextChanged, Sub()
                                                                          If Not zarva AndAlso File.Exists(cel) Then
                                                                              zarva = True
                                                                              ablak.BeginInvoke(New Action(AddressOf ablak.Close))
                                                                          End If
                                                                      End Sub
                                 ablak.btnDownload.PerformClick()
                                 Dim hatarido As Date = Date.Now.AddSeconds(20)
                                 ' The wait continues until the close has been queued and the
                                 ' background worker has stopped. Only then can the partial file's
                                 ' removal be checked.
                                 Do While (Not zarva OrElse ablak.BackgroundWorker1.IsBusy) AndAlso Date.Now < hatarido
                                     Application.DoEvents()
                                     Threading.Thread.Sleep(20)
                                 Loop
                                 Assert.True(ablak.IsDisposed)
                                 Assert.False(File.Exists(cel))
                             End Using
                         Finally
                             File.Copy(Path.Combine(Fajlok, "update-host.example", "request.php_2"), kiszolgalt, True)
                         End Try
                     End Sub)
    End Sub

    <Fact>
    Public Sub Elerhetetlen_szervernel_uzen_es_bezarul()
        Seged.Futtat(Sub()
                         Seged.Adatok()
                         ' The server is created with fut:=False, so every request fails and the
                         ' unreachable-server branch runs.
                         Using New Kiszolgalo(fut:=False)
                             Seged.Uzenetek.Clear()
                             Dim ablak = Frissito()
                             ' Exactly one message is expected: the failure notice.
                             Assert.Equal({"A szerver nem elérhető vagy nincs internet kapcsolat!"}, Seged.Uzenetek)
                             Assert.False(ablak.Visible)
                             ' After the updater hides, the main form's default instance must be
                             ' the only visible Form1.
                             Assert.Equal({MyProject.Forms.Form1}, System.Windows.Forms.Application.OpenForms.OfType(Of CarMonitor.Form1)().Where(Function(f) f.Visible))
                         End Using
                     End Sub)
    End Sub
End Class
