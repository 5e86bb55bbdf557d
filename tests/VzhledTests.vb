Imports System.Xml

''' <summary>The look of the board and the settings: title, text, fonts, module sizes and the kept settings.</summary>
Public Class VzhledTests

    <Fact>
    Sub NadpisTextDatumAPisma()
        ' The file is deleted first, so the XML read afterwards can only come from the save at the
        ' end of this run.
        Dim Soubor1 As String = Path.Combine(Slozka, "vzhled.dbmx")
        File.Delete(Soubor1)
        Spustit(Sub()
            NovaDeska()
            With OknoNastaveni()
                .TextBox5.Text = "Rozvaděč RD"
                Klik(.Button11)
                .TextBox6.Text = "Datum: " & Environment.NewLine
                ' The caret goes just after "Datum: ", which is where the link click is expected
                ' to put today's date.
                .TextBox6.SelectionStart = 7
                Vyvolat(.LinkLabel1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(.LinkLabel1.Links(0)))
                Klik(.Button13)
                ' The handler chooses "48" in whichever list box of the dialog offers it and then
                ' presses OK. It is reused for all three font buttons.
                Dim Velikost As Action(Of Form) = Tlacitko("OK", Sub(f) Najit(Of ListBox)(f, Function(l) l.Items.Contains("48")).SelectedItem = "48")
                Klik(.Button4, Velikost)
                Klik(.Button5, Velikost)
                Klik(.Button6, Velikost)
                Klik(.UložitJakoToolStripMenuItem, Soubor(Soubor1))
            End With
        End Sub)
        Dim Xml As New XmlDocument
        Xml.Load(Soubor1)
        Assert.Equal("Rozvaděč RD", Xml.SelectSingleNode("//name").InnerText)
        ' VB strings have no escapes, so "\n" here means the two characters backslash and n. The
        ' saved line break is expected in that form.
        Assert.StartsWith("Datum: " & Date.Today & "\n", Xml.SelectSingleNode("//description").InnerText)
        ' Each of the three font dialogs writes one size attribute, so there are exactly three,
        ' all "48".
        Assert.Equal({"48", "48", "48"}, Xml.SelectNodes("//@size").Cast(Of XmlNode).Select(Function(a) a.Value))
    End Sub

    <Fact>
    Sub RozmeryModuluAPomocneCary()
        Spustit(Sub()
            NovaDeska()
            With OknoNastaveni()
                For i = 1 To 3
                    Pridat("PL6-B16/3", "")
                Next
                .NumericUpDown7.Value = 20
                .NumericUpDown8.Value = 60
                .NumericUpDown5.Value = 100
                .NumericUpDown6.Value = 12
                .CheckBox4.Checked = True
                Klik(.PřekreslitToolStripMenuItem)
                Dim Tabule As Bitmap = HlavniOkno.TBitmap
                ' 12 × 20 × 5 + 40 = 1240 pixels.
                Assert.Equal(12 * 20 * 5 + 40, Tabule.Width)
                ' The pixel sampled is at x = 20 + 1100 = 1120 and 20 + 800 − 10 = 810 pixels
                ' above the bottom edge. With CheckBox4 on, a light gray helper line is expected
                ' there.
                Dim Cara As Color = Tabule.GetPixel(20 + 11 * 20 * 5, Tabule.Height - 20 - 160 * 5 + 10)
                Assert.Equal(Color.LightGray.ToArgb, Cara.ToArgb)
                Klik(.Button7)
                Klik(.Button8)
                Klik(.Button9)
                ' Buttons 7 to 9 put the three values back to 17.6, 45 and 45.
                Assert.Equal({17.6D, 45D, 45D}, {.NumericUpDown7.Value, .NumericUpDown8.Value, .NumericUpDown5.Value})
                .CheckBox4.Checked = False
                Klik(.PřekreslitToolStripMenuItem)
                ' 9 × 17.6 × 5 + 40 = 832. The last argument 0 compares the widths to zero decimal
                ' places.
                Assert.Equal(9 * 17.6 * 5 + 40, HlavniOkno.TBitmap.Width, 0)
                ' A description wider than its module, even letter by letter, still draws.
                .NumericUpDown7.Value = 10
                Pridat("X", " WW", 0.5)
                Klik(.PřekreslitToolStripMenuItem)
            End With
        End Sub)
    End Sub

    <Fact>
    Sub NastaveniSeUchovaji()
        Spustit(Sub()
            NovaDeska()
            Pridat("PL6-B16/1", "")
            With OknoNastaveni()
                .CheckBox3.Checked = True
                .CheckBox7.Checked = True
                .ComboBox1.Text = "80"
                ' A combo value of "80" becomes an opacity of 0.8, checked to two decimals.
                Assert.Equal(0.8, .Opacity, 2)
                ' Cancel on the exit prompt keeps the app open. Reloading then proves the settings
                ' were already stored.
                Klik(.KonecToolStripMenuItem, Tlacitko("Cancel"))
                My.MySettings.Default.Reload()
                Assert.True(My.MySettings.Default.AdvancedSearch And My.MySettings.Default.Vyhlazovani)
                Assert.Equal(80, My.MySettings.Default.nepruhlednost)
                ' Turning everything back keeps these stored values from carrying over into later
                ' tests.
                .CheckBox3.Checked = False
                .CheckBox7.Checked = False
                .ComboBox1.Text = "100"
            End With
        End Sub)
    End Sub

    <Fact>
    Sub UlozeniNedotceneDeskyPoStartu()
        Dim Soubor1 As String = Path.Combine(Slozka, "nedotcena.dbmx")
        Spustit(Sub()
            Dim Okno As New Form2 With {.CestaKSouboru = Soubor1}
            ' UlozeniXML is non-public, so reflection calls it on a form that is never shown.
            Okno.GetType.GetMethod("UlozeniXML", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Okno, Nothing)
        End Sub)
        ' An untouched board still writes an empty description element.
        Assert.Contains("<description />", File.ReadAllText(Soubor1))
    End Sub
End Class
