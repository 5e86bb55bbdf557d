Imports System.Xml

''' <summary>The settings window's menu.</summary>
Public Class MenuTests

    ''' <summary>
    ''' Returns a path in the shared test folder and deletes any file there, so save dialogs ask no
    ''' overwrite question and File.Exists proves this test wrote the file.
    ''' </summary>
    Private Shared Function Cesta(Nazev As String) As String
        Cesta = Path.Combine(Slozka, Nazev)
        File.Delete(Cesta)
    End Function

    Private Shared Function Popisy() As String()
        ' Sub-item 4 holds the description, so this gives the descriptions of the rows shown, in
        ' list order.
        Return OknoNastaveni.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(4).Text).ToArray
    End Function

    <Fact>
    Sub NovySePtaNaUlozeni()
        Dim Soubor1 As String = Cesta("novy.dbmx")
        Spustit(Sub()
            NovaDeska()
            Pridat("PL6-B16/1", "A")
            ' With an unsaved device on the board, Nový asks first; Cancel keeps the board.
            Klik(OknoNastaveni.NovýToolStripMenuItem, Tlacitko("Cancel"))
            Assert.Equal({"A"}, Popisy)
            ' Yes saves through the save dialog, then clears the board and the title returns to
            ' the untitled one.
            Klik(OknoNastaveni.NovýToolStripMenuItem, Tlacitko("Yes"), Soubor(Soubor1))
            Assert.Empty(Popisy)
            Assert.Equal("Bez názvu - DBMaker", HlavniOkno.Text)
            Assert.True(File.Exists(Soubor1))
            NovaDeska()
            Pridat("PL6-B16/1", "B")
            ' A save that fails keeps the board.
            OknoNastaveni.CestaKSouboru = Slozka
            Klik(OknoNastaveni.NovýToolStripMenuItem, Tlacitko("Yes"), Tlacitko("OK"))
            Assert.Equal({"B"}, Popisy)
            ' No discards the changes without saving.
            Klik(OknoNastaveni.NovýToolStripMenuItem, Tlacitko("No"))
            Assert.Empty(Popisy)
        End Sub)
    End Sub

    <Fact>
    Sub UlozitJakoUlozitAOtevrit()
        Dim Soubor1 As String = Cesta("deska.dbmx")
        Spustit(Sub()
            NovaDeska()
            With OknoNastaveni()
                Pridat("PL6-B16/3", "Sporák")
                Klik(.UložitJakoToolStripMenuItem, Soubor(Soubor1))
                ' The title takes the file name without its extension.
                Assert.Equal("deska - DBMaker", HlavniOkno.Text)
                Assert.True(.UložitToolStripMenuItem1.Enabled)
                Pridat("DIL-PS", "Čerpadlo")
                ' Save has no dialog answer queued, so any dialog here would fail the test; it
                ' writes straight to the path from Save As.
                Klik(.UložitToolStripMenuItem1)
                Dim Xml As New XmlDocument
                Xml.Load(Soubor1)
                ' Both devices are in the first row, so its quantity element reads 2.
                Assert.Equal("2", Xml.SelectSingleNode("/board/row/quantity").InnerText)
                ' Sizes out of range fall back to 45 on opening.
                Xml.SelectSingleNode("/board/config/modulewidth").InnerText = "5"
                ' The element names are used as the saved file spells them.
                Xml.SelectSingleNode("/board/config/moduleheigh").InnerText = "300"
                Xml.Save(Soubor1)
                NovaDeska()
                Klik(.OtevřítToolStripMenuItem1, Soubor(Soubor1))
                Assert.Equal({"Sporák", "Čerpadlo"}, Popisy)
                ' Both the too-small 5 and the too-large 300 come back as 45.
                Assert.Equal({45D, 45D}, {.NumericUpDown7.Value, .NumericUpDown8.Value})
                Assert.Equal("deska - DBMaker", HlavniOkno.Text)
                Assert.True(.ToolStripMenuItem3.Enabled)
            End With
        End Sub)
    End Sub

    <Fact>
    Sub ChybaPriOtevirani()
        Dim Soubor1 As String = Cesta("vadna.dbmx")
        ' An unclosed root element makes the XML unreadable.
        File.WriteAllText(Soubor1, "<board>")
        Dim Hlaseni As String = ""
        ' The answer reads the message box text before clicking OK; Zprava gets it from the
        ' message box's private msgbox_text field.
        Spustit(Sub() Klik(OknoNastaveni.OtevřítToolStripMenuItem1, Soubor(Soubor1), Tlacitko("OK", Sub(f) Hlaseni = Zprava(f))))
        ' The message names the file without its extension, followed by a line break.
        Assert.StartsWith("Chyba při otevírání souboru vadna" & Environment.NewLine, Hlaseni)
    End Sub

    <Fact>
    Sub ImportStareDesky()
        Dim Soubor1 As String = Cesta("stara.dbm")
        ' The note is written with a literal backslash-r-backslash-n, which the import turns into
        ' a real line break, as asserted below.
        Dim Radky As New List(Of String) From {"Stará deska", "řádek 1\r\nřádek 2", "1"}
        For k = 1 To 3
            Radky.AddRange({"20", "Microsoft Sans Serif", "True", "False", "False"})
        Next
        ' A module width of 300 is out of range.
        Radky.AddRange({"300", "50", "1"})
        For i = 0 To 32
            ' Only index 1 gets 2, giving the first row a count of two devices.
            Radky.Add(If(i = 1, "2", "0"))
        Next
        For i = 0 To 32
            For j = 0 To 64
                For k = 0 To 32
                    ' Index 0 of each dimension stays empty, so rows and positions count from 1;
                    ' fields 1 to 7 line up with the seven list columns checked in
                    ' PridaniPristroje, ending with a weight of 10.
                    Radky.Add(If(i = 1 And j >= 1 And j <= 2 And k >= 1 And k <= 7, {"", j, "1", "TYP" & j, "", "popis " & j, "", "10"}(k), ""))
                Next
            Next
        Next
        Radky.AddRange({"10", "0", "5"})
        File.WriteAllLines(Soubor1, Radky)
        Spustit(Sub()
            NovaDeska()
            With OknoNastaveni()
                Klik(.ToolStripMenuItem8, Soubor(Soubor1))
                Assert.Equal({"popis 1", "popis 2"}, Popisy)
                Assert.Equal({"Stará deska", "řádek 1" & Environment.NewLine & "řádek 2"}, {.TextBox5.Text, .TextBox6.Text})
                ' The out-of-range 300 falls back to 45, like the sizes in the XML file.
                Assert.Equal({45D, 50D, 10D, 45D}, {.NumericUpDown7.Value, .NumericUpDown5.Value, .NumericUpDown6.Value, .NumericUpDown8.Value})
                Assert.Equal("stara - DBMaker", HlavniOkno.Text)
                ' Two imported devices of 10 g each give 20 g.
                Assert.Equal("Celková hmotnost: 20 g", .Label16.Text)
            End With
        End Sub)
    End Sub

    <Fact>
    Sub ExportObrazku()
        Dim Soubor1 As String = Cesta("obrazek.png")
        Spustit(Sub()
            NovaDeska()
            Pridat("PL6-B16/1", "A")
            ' The dialog answer leaves out .png, yet the file is then found with that extension.
            Klik(OknoNastaveni.ToolStripMenuItem7, Soubor(Soubor1.Replace(".png", "")))
            Using Obrazek As New Bitmap(Soubor1)
                ' The exported picture has the size of the whole board image.
                Assert.Equal(HlavniOkno.PictureBox1.Size, Obrazek.Size)
            End Using
        End Sub)
    End Sub

    <Fact>
    Sub ExportSeznamu()
        Dim Soubory As String() = {Cesta("popisy.csv"), Cesta("pristroje.csv"), Cesta("celkovy.csv")}
        Spustit(Sub()
            NovaDeska()
            With OknoNastaveni()
                Pridat("PL6-B16/3", "Sporák")
                Klik(.PopisuToolStripMenuItem1, Soubor(Soubory(0)))
                Klik(.PristrojuToolStripMenuItem1, Soubor(Soubory(1)))
                Klik(.CelkovyToolStripMenuItem1, Soubor(Soubory(2)))
                ' Exporting again replaces the file.
                Klik(.PopisuToolStripMenuItem1, Soubor(Soubory(0)), Tlacitko("OK"))
            End With
        End Sub)
        ' One entry and two blank lines, not two entries, shows the second export replaced the
        ' file rather than adding to it.
        Assert.Equal({"1.1" & vbTab & "Sporák", "", ""}, File.ReadAllLines(Soubory(0)))
        ' The device list writes row.position, a tab, then the type with its pole count.
        Assert.Equal("1.1" & vbTab & "PL6-B16/3 (3-pól)", File.ReadAllLines(Soubory(1))(0))
        ' The complete list opens with a header line and a blank line before the rows.
        Assert.Equal({"Řada.Přístroj" & vbTab & "Typ přístroje (počet pólů)" & vbTab & "Popis", "", "1.1" & vbTab & "PL6-B16/3 (3-pól)" & vbTab & "Sporák"}, File.ReadAllLines(Soubory(2)).Take(3))
    End Sub

    <Fact>
    Sub Tisk()
        ' Shadows the module's Slozka: this is the PDF folder in the user's home, counted before
        ' printing so a new file there shows the print went through.
        Dim Slozka As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim Pred As Integer = If(Directory.Exists(Slozka), Directory.GetFiles(Slozka).Length, 0)
        Spustit(Sub()
            NovaDeska()
            Pridat("PL6-B16/1", "A")
            ' The first modal window gets OK; the next one, the preview, gets its first toolbar
            ' button clicked and is then closed.
            Klik(OknoNastaveni.ToolStripMenuItem3, Tlacitko("OK"), Sub(f)
                                                                       Dim Lista As ToolBar = Najit(Of ToolBar)(f, Function(t) True)
                                                                       Vyvolat(Lista, "OnButtonClick", New ToolBarButtonClickEventArgs(Lista.Buttons(0)))
                                                                       f.Close()
                                                                   End Sub)
        End Sub)
        Dim Konec As Date = Now.AddSeconds(20)
        ' The file appears after the UI work is done, so the folder is polled every 200 ms for at
        ' most 20 s.
        Do Until Directory.Exists(Slozka) AndAlso Directory.GetFiles(Slozka).Length > Pred OrElse Now > Konec
            Threading.Thread.Sleep(200)
        Loop
        Assert.True(Directory.GetFiles(Slozka).Length > Pred)
    End Sub

    <Fact>
    Sub KonecUchovaNastaveniOkna()
        Spustit(Sub()
            NovaDeska()
            Pridat("PL6-B16/1", "A")
            OknoNastaveni.ListView1.Columns(4).Width = 150
            ' Cancel at the question keeps the program running.
            Klik(OknoNastaveni.KonecToolStripMenuItem, Tlacitko("Cancel"))
            Assert.True(HlavniOkno.Visible)
            My.MySettings.Default.Reload()
            ' The reloaded settings hold the new width, so it was stored although the program did
            ' not exit.
            Assert.Equal(150, My.MySettings.Default.wdt5)
            ' The widths can be reset.
            Klik(OknoNastaveni.ToolStripMenuItem2)
            ' ToolStripMenuItem2 restores the first six widths to these defaults.
            Assert.Equal({34, 34, 100, 100, 200, 60}, OknoNastaveni.ListView1.Columns.Cast(Of ColumnHeader).Take(6).Select(Function(c) c.Width))
        End Sub)
    End Sub

    <Fact>
    Sub PrekresleniAKresleniVRealnemCase()
        Spustit(Sub()
            NovaDeska()
            With OknoNastaveni()
                ' With CheckBox2 off, adding a device leaves the board image alone until
                ' Překreslit draws a new one.
                .CheckBox2.Checked = False
                Pridat("PL6-B16/1", "")
                Dim Obraz As Image = HlavniOkno.PictureBox5.Image
                Klik(.PřekreslitToolStripMenuItem)
                Assert.NotSame(Obraz, HlavniOkno.PictureBox5.Image)
                .CheckBox2.Checked = True
                Obraz = HlavniOkno.PictureBox5.Image
                Pridat("PL6-B16/1", "")
                ' With CheckBox2 on, each change draws a new image by itself, which is waited for.
                Assert.True(Pockat(Function() HlavniOkno.PictureBox5.Image IsNot Obraz))
                ' A user's click on the arrows of the module sizes, up then down.
                .TabControl1.SelectedTab = .TabPage2
                .Activate()
                ' The settings window has to be active before the X click lands on it.
                Pockat(Function() Form.ActiveForm Is OknoNastaveni())
                For Each Pole As NumericUpDown In {.NumericUpDown7, .NumericUpDown8, .NumericUpDown5}
                    ' A quarter of the height hits the up arrow, three quarters the down arrow,
                    ' both 12 pixels in from the right edge.
                    For Each Y In {Pole.Height \ 4, Pole.Height * 3 \ 4}
                        Obraz = HlavniOkno.PictureBox5.Image
                        Dim Sipka As Point = Pole.PointToScreen(New Point(Pole.Width - 12, Y))
                        Xdotool("mousemove " & Sipka.X & " " & Sipka.Y & " click 1")
                        ' The field's name labels the failure, so it is clear which arrow drew
                        ' nothing.
                        Assert.True(Pockat(Function() HlavniOkno.PictureBox5.Image IsNot Obraz), Pole.Name)
                    Next
                Next
                ' Turned off again so later tests find the default.
                .CheckBox2.Checked = False
            End With
        End Sub)
    End Sub

    <Fact>
    Sub SkrytiOkna()
        Spustit(Sub()
            Klik(OknoNastaveni.HideOknoToolStripMenuItem1)
            Assert.False(OknoNastaveni.Visible)
            Vyvolat(HlavniOkno.PictureBox2, "OnClick")
            Assert.True(OknoNastaveni.Visible)
        End Sub)
    End Sub

    Private Shared Function OProgramu(Verze As String) As String
        ' A fixed local port, shared by the stub server and the update address below.
        Dim Port As Integer = 18765
        Dim Server As Process = Nothing
        If Verze IsNot Nothing Then
            ' The stub server script gets the version to report and the port; with no version no
            ' server starts, so the request below fails.
            Server = Process.Start(New ProcessStartInfo("sh", Path.GetFullPath("../../../../stubs/update-server.sh") & " " & Verze & " " & Port) With {.UseShellExecute = False})
            Dim Konec As Date = Now.AddSeconds(10)
            ' Waits up to 10 s, trying a connection every 100 ms, until the server accepts; a
            ' faulted connect counts as not ready.
            Do Until Now > Konec OrElse New Net.Sockets.TcpClient().ConnectAsync("127.0.0.1", Port).ContinueWith(Function(t) Not t.IsFaulted).Result
                Threading.Thread.Sleep(100)
            Loop
        End If
        Dim Text As String = ""
        Try
            Spustit(Sub()
                ' Points the update check at the local server.
                My.MySettings.Default.AdresaAktualizace = "http://127.0.0.1:" & Port & "/dbmaker/version.txt"
                ' Cleared by reflection before each run, so every call starts the About box from
                ' the same state.
                Nastavit(OknoNastaveni, "aktualizaceProbehla", False)
                ' The answer reads Form3's Label3, which shows Form2's update text, before
                ' clicking OK.
                Klik(OknoNastaveni.OProgramuToolStripMenuItem, Tlacitko("OK", Sub(f) Text = CType(f, Form3).Label3.Text))
            End Sub)
        Finally
            ' In Finally, so the server never outlives the test, even when the About box fails.
            If Server IsNot Nothing Then Server.Kill()
        End Try
        Return Text
    End Function

    <Fact>
    Sub OProgramuHlasiNovouVerzi()
        Assert.Equal("Je k dispozici nová verze programu: 9.1.0", OProgramu("9.1.0"))
        Spustit(Sub()
            OknoNastaveni.NápovědaToolStripMenuItem.ShowDropDown()
            ' A newer version also makes its item in the Help menu visible.
            Assert.True(OknoNastaveni.JeKDispoziciNovaVerzeProgramuToolStripMenuItem.Visible)
            OknoNastaveni.NápovědaToolStripMenuItem.HideDropDown()
        End Sub)
    End Sub

    <Fact>
    Sub OProgramuHlasiAktualniVerzi()
        Assert.Equal("Používáte nejnovější verzi programu.", OProgramu("1.0.0.0"))
    End Sub

    <Fact>
    Sub OProgramuBezServeru()
        ' With nothing on the port the check fails and the About box says so.
        Assert.Equal("Nepodařilo se zjistit, zda je k dispozici nová verze programu.", OProgramu(Nothing))
    End Sub
End Class
