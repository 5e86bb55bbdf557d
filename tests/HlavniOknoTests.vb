''' <summary>The main window: the start, a board from the command line, the toolbar and zoom.</summary>
Public Class HlavniOknoTests

    <Fact>
    Sub StartUkazeObeOknaAKatalog()
        ' Spustit runs this on the UI thread; TitulekPoStartu was captured when the program was
        ' first shown, so this checks the start title even if other tests ran before.
        Spustit(Sub()
            Assert.Equal("Bez názvu - DBMaker", TitulekPoStartu)
            Assert.True(HlavniOkno.Visible And OknoNastaveni.Visible)
            Assert.NotNull(HlavniOkno.PictureBox7.Image)
            ' Hodnota reads the private fields Typ and Kabely of the settings window by
            ' reflection; their lengths, 7 and 5, match the catalogue the program loaded.
            Assert.Equal(7, CType(Hodnota(OknoNastaveni, "Typ"), String()).Length)
            Assert.Equal(5, CType(Hodnota(OknoNastaveni, "Kabely"), String()).Length)
        End Sub)
    End Sub

    <Fact>
    Sub OtevreniDeskyZPrikazoveRadky()
        Dim Cesta As String = Path.Combine(Slozka, "deska s mezerou.dbmx")
        ' The file is deleted first so the save dialog raises no overwrite question, which would
        ' be a modal window with no queued answer and would fail the test.
        File.Delete(Cesta)
        Spustit(Sub()
            NovaDeska()
            Pridat("PL6-B16/1", "Světla")
            Klik(OknoNastaveni.UložitJakoToolStripMenuItem, Soubor(Cesta))
            ' The shared in-process program goes back to an empty, untitled board before the
            ' separate process opens the saved file.
            NovaDeska()
        End Sub)
        ' The path is quoted because it holds spaces; the window title checked below proves the
        ' argument arrived whole rather than split.
        Dim Program As Process = Process.Start(New ProcessStartInfo("mono", """" & GetType(Form1).Assembly.Location & """ """ & Cesta & """") With {.UseShellExecute = False})
        Try
            Dim Hledani As Func(Of String) = Function()
                                                 ' The anchored pattern matches only the title made
                                                 ' from the file name; xdotool prints nothing until
                                                 ' such a window exists.
                                                 Dim x = Process.Start(New ProcessStartInfo("xdotool", "search --name ""^deska s mezerou - DBMaker$""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                                                 x.WaitForExit()
                                                 Return x.StandardOutput.ReadToEnd
                                             End Function
            Dim Konec As Date = Now.AddSeconds(30)
            ' Polls every 300 ms for at most 30 s, since the second process needs time to start
            ' and show its window.
            Do While Hledani() = "" And Now < Konec
                Threading.Thread.Sleep(300)
            Loop
            Assert.NotEqual("", Hledani())
        Finally
            ' In Finally, so the second instance is killed even when the assertion fails.
            Program.Kill()
        End Try
    End Sub

    <Fact>
    Sub ZobrazeniASkrytiNastaveni()
        Spustit(Sub()
            ' PictureBox2 toggles the settings window, so two clicks leave it visible again for
            ' later tests.
            Vyvolat(HlavniOkno.PictureBox2, "OnClick")
            Assert.False(OknoNastaveni.Visible)
            Vyvolat(HlavniOkno.PictureBox2, "OnClick")
            Assert.True(OknoNastaveni.Visible)
            For Each Prvek As Control In {HlavniOkno.Panel1, HlavniOkno.PictureBox5}
                ' A right click on the panel or on the board toggles it the same way; each pair of
                ' clicks restores the state.
                Vyvolat(Prvek, "OnMouseClick", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                Assert.False(OknoNastaveni.Visible)
                Vyvolat(Prvek, "OnMouseClick", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                Assert.True(OknoNastaveni.Visible)
            Next
        End Sub)
    End Sub

    <Fact>
    Sub Zvetseni()
        Spustit(Sub()
            NovaDeska()
            Pridat("PL6-B16/1", "")
            With HlavniOkno()
                ' PictureBox6 returns to 100%, with Label1 reporting PictureBox1's size;
                ' PictureBox3 then adds one 20% step and PictureBox4 takes it back.
                Vyvolat(.PictureBox6, "OnClick")
                Dim Sirka As Integer = .PictureBox1.Width
                Assert.Equal({"Velikost: " & Sirka & "x" & .PictureBox1.Height, "Měřítko: 100%"}, {.Label1.Text, .Label2.Text})
                Vyvolat(.PictureBox3, "OnClick")
                Assert.Equal("Měřítko: 120%", .Label2.Text)
                Vyvolat(.PictureBox4, "OnClick")
                Assert.Equal("Měřítko: 100%", .Label2.Text)
                ' A click on the board, then Ctrl held and the wheel turned over it: one step a turn.
                Dim Bod As Point = .PictureBox5.PointToScreen(New Point(.PictureBox5.Width \ 2, .PictureBox5.Height \ 2))
                Xdotool("mousemove " & Bod.X & " " & Bod.Y & " click 1 keydown ctrl")
                ' Xdotool returns before the program sees the key, so the wheel is turned only
                ' once Ctrl reads as down.
                Assert.True(Pockat(Function() My.MyProject.Computer.Keyboard.CtrlKeyDown))
                ' X reports the wheel as buttons 4 (up) and 5 (down).
                Xdotool("click 4")
                Assert.True(Pockat(Function() .Label2.Text = "Měřítko: 120%"))
                Xdotool("click 5")
                Assert.True(Pockat(Function() .Label2.Text = "Měřítko: 100%"))
                Xdotool("keyup ctrl")
                Vyvolat(.PictureBox7, "OnClick")
                ' PictureBox7 fits the board to the panel: a panel 500 high gives a board 490
                ' high.
                Assert.Equal(Math.Round(.Panel1.Height * 0.98), .PictureBox5.Height, 1)
                ' The zoom stays when the board is drawn again.
                Dim Meritko As String = .Label2.Text
                Klik(OknoNastaveni.PřekreslitToolStripMenuItem)
                Assert.Equal(Meritko, .Label2.Text)
            End With
        End Sub)
    End Sub

    <Fact>
    Sub NastrojovaListaSeSkladaAIkonyMeni()
        Spustit(Sub()
            With HlavniOkno()
                Vyvolat(.Panel2, "OnMouseEnter")
                ' Entering the toolbar panel opens it to 285; entering the board closes it to 8,
                ' and entering an icon opens it again.
                Assert.Equal(285, .Panel2.Width)
                Vyvolat(.Panel2, "OnMouseLeave")
                Vyvolat(.PictureBox5, "OnMouseEnter")
                Assert.Equal(8, .Panel2.Width)
                Vyvolat(.PictureBox2, "OnMouseEnter")
                Assert.Equal(285, .Panel2.Width)
                Dim Puvodni As Image = .PictureBox3.Image
                Vyvolat(.PictureBox3, "OnMouseEnter")
                Assert.NotSame(Puvodni, .PictureBox3.Image)
                ' The leave event restores the icon, so later tests start from its normal image.
                Vyvolat(.PictureBox3, "OnMouseLeave")
            End With
        End Sub)
    End Sub

    <Fact>
    Sub MinimalizaceSkryjeNastaveni()
        Spustit(Sub()
            NovaDeska()
            ' With CheckBox6 checked, minimizing the main window hides the settings window; it is
            ' unchecked again at the end so other tests are unaffected.
            OknoNastaveni.CheckBox6.Checked = True
            HlavniOkno.WindowState = FormWindowState.Minimized
            ' The minimize is handled through window messages, so the result is waited for.
            Assert.True(Pockat(Function() Not OknoNastaveni.Visible))
            ' The window manager restores the window, as a click on it does.
            Xdotool("search --name ""^Bez n"" windowactivate")
            Assert.True(Pockat(Function() OknoNastaveni.Visible))
            OknoNastaveni.CheckBox6.Checked = False
        End Sub)
    End Sub
End Class
