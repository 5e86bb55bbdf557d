''' <summary>The devices: rows, the catalogue, adding, changing and moving devices.</summary>
Public Class PristrojeTests

    <Fact>
    Sub RadyUkazujiSvePristroje()
        Spustit(Sub()
            NovaDeska()
            With OknoNastaveni()
                .NumericUpDown1.Value = 2
                ' The row being edited, NumericUpDown4, can go up to the number of rows,
                ' NumericUpDown1.
                Assert.Equal(2D, .NumericUpDown4.Maximum)
                Pridat("PL6-B16/1", "Světla")
                ' Switching to row 2 lists only its devices, so the list is empty.
                .NumericUpDown4.Value = 2
                Assert.Empty(.ListView1.Items)
                Pridat("DIL-PS", "Čerpadlo")
                .NumericUpDown4.Value = 1
                Assert.Equal("Světla", .ListView1.Items(0).SubItems(4).Text)
                .NumericUpDown1.Value = 1
                ' Lowering the row count to 1 brings the edited row back to 1.
                Assert.Equal(1D, .NumericUpDown4.Value)
            End With
        End Sub)
    End Sub

    <Fact>
    Sub KatalogHledaTypyAKabely()
        Spustit(Sub()
            NovaDeska()
            With OknoNastaveni()
                ' With CheckBox3 off, the search is a case-insensitive substring: "b16" finds both
                ' B16 types.
                .CheckBox3.Checked = False
                .ComboBox3.Text = "b16"
                Vyvolat(.ComboBox3, "OnDropDown")
                Assert.Equal({"PL6-B16/1", "PL6-B16/3"}, .ComboBox3.Items.Cast(Of String))
                ' A line of one field, the group heading, is no type.
                .ComboBox3.Text = ""
                Vyvolat(.ComboBox3, "OnDropDown")
                ' An empty search lists all 7 types of the catalogue.
                Assert.Equal(7, .ComboBox3.Items.Count)
                .CheckBox3.Checked = True
                .ComboBox3.Text = "pl6-b1?/1"
                Vyvolat(.ComboBox3, "OnDropDown")
                ' With CheckBox3 on, ? and * are wildcards: "pl6-b1?/1" matches B16/1 and B10/1.
                Assert.Equal({"PL6-B16/1", "PL6-B10/1"}, .ComboBox3.Items.Cast(Of String))
                .ComboBox2.Text = "*5x*"
                Vyvolat(.ComboBox2, "OnDropDown")
                Assert.Equal({"CYKY-J 5x2,5", "CYKY-J 5x4"}, .ComboBox2.Items.Cast(Of String))
                .CheckBox3.Checked = False
                .ComboBox2.Text = "3x"
                Vyvolat(.ComboBox2, "OnDropDown")
                ' Back to substring search, "3x" finds two cables.
                Assert.Equal(2, .ComboBox2.Items.Count)

                Napsat(.ComboBox3, "pfim-25/4/003")
                ' A typed type is taken in the catalogue's spelling and case.
                Assert.Equal("PFIM-25/4/003", .ComboBox3.Text)
                Assert.Equal({4D, 240D}, {.NumericUpDown3.Value, .NumericUpDown9.Value})
                ' A catalogue type fills NumericUpDown3 and NumericUpDown9 and locks them.
                Assert.False(.NumericUpDown3.Enabled Or .NumericUpDown9.Enabled)
                Assert.Equal("Grafika: chranic.png", .Label8.Text)
                Napsat(.ComboBox3, "DIL-PS")
                Assert.Equal(0D, .NumericUpDown9.Value)
                Napsat(.ComboBox3, "Z-S/WK")
                ' Z-S/WK gives 1.5 and 50, and has no graphic.
                Assert.Equal({1.5D, 50D}, {.NumericUpDown3.Value, .NumericUpDown9.Value})
                Assert.Equal("Grafika: N/A", .Label8.Text)
                Napsat(.ComboBox3, "PL6-B16/1")
                Assert.Equal("Grafika: N/A", .Label8.Text)
                Napsat(.ComboBox3, "vlastní")
                ' "vlastní" unlocks both fields so they can be typed by hand.
                Assert.True(.NumericUpDown3.Enabled And .NumericUpDown9.Enabled)
            End With
        End Sub)
    End Sub

    <Fact>
    Sub PridaniPristroje()
        Spustit(Sub()
            NovaDeska()
            With OknoNastaveni()
                ' A cable not in the catalogue is kept as typed.
                .ComboBox2.Text = "CY 6"
                Pridat("PL6-B16/3", "Sporák")
                ' The seven columns are position, poles, type, cable, description, then the
                ' graphic and the weight.
                Assert.Equal({"1", "3", "PL6-B16/3", "CY 6", "Sporák", "JISTIC3", "370"}, .ListView1.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
                ' The position for the next device moves on to 2.
                Assert.Equal(2D, .NumericUpDown2.Value)
            End With
        End Sub)
    End Sub

    <Fact>
    Sub VyberZmenaOdebraniAPosun()
        Spustit(Sub()
            NovaDeska()
            With OknoNastaveni()
                Pridat("PL6-B16/1", "A")
                Pridat("PFIM-25/4/003", "B")
                ' A "vlastní" device with 2 poles typed by hand.
                Pridat("vlastní", "C", 2)
                ' Button3 stays disabled until a row is selected.
                Assert.False(.Button3.Enabled)
                .ListView1.Items(1).Selected = True
                Assert.True(.Button2.Enabled And .Button3.Enabled And .Button10.Enabled And .Button12.Enabled)
                ' Selecting a row loads its type, description and graphic back into the fields.
                Assert.Equal({"PFIM-25/4/003", "B", "Grafika: chranic.png"}, {.ComboBox3.Text, .TextBox3.Text, .Label8.Text})
                Assert.Equal({2D, 4D, 240D}, {.NumericUpDown2.Value, .NumericUpDown3.Value, .NumericUpDown9.Value})
                .TextBox3.Text = "B2"
                ' Button3 writes the changed description into the selected row.
                Klik(.Button3)
                Assert.Equal("B2", .ListView1.Items(1).SubItems(4).Text)
                ' Button10 moves the selected row up: B2 goes from second to first.
                Klik(.Button10)
                Assert.Equal({"B2", "A", "C"}, .ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(4).Text))
                ' The moved row is drawn with all its columns, in its own place.
                Assert.Equal(.ListView1.Items(0).Bounds.Y, .ListView1.Items(0).SubItems(4).Bounds.Y)
                ' B2 is already first, so this click leaves the order as it is.
                Klik(.Button10)
                .ListView1.Items(0).Selected = True
                Klik(.Button12)
                Klik(.Button12)
                ' Two clicks take B2 from first to last; the third, at the end, changes nothing.
                Klik(.Button12)
                Assert.Equal({"A", "C", "B2"}, .ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(4).Text))
                Klik(.Button2)
                Assert.Equal(2, .ListView1.Items.Count)
                ' After the removal nothing is selected, so Button2 turns off.
                Assert.False(.Button2.Enabled)
                ' The list is read back from the board, not kept in the control.
                .NumericUpDown1.Value = 2
                .NumericUpDown4.Value = 2
                .NumericUpDown4.Value = 1
                Assert.Equal({"A", "C"}, .ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(4).Text))
            End With
        End Sub)
    End Sub

    <Fact>
    Sub KapacitaRady()
        Spustit(Sub()
            NovaDeska()
            With OknoNastaveni()
                Pridat("PFIM-25/4/003", "")
                ' The row's width: with the 4-pole device in it, 6 stays white.
                .NumericUpDown6.Value = 6
                Assert.Equal(Color.White, .NumericUpDown6.BackColor)
                .NumericUpDown6.Value = 5
                ' A width of 5 turns the field NavajoWhite but still allows adding.
                Assert.Equal(Color.NavajoWhite, .NumericUpDown6.BackColor)
                Assert.True(.Button1.Enabled)
                .NumericUpDown6.Value = 4
                ' A width of 4 leaves no room, so Button1 cannot add.
                Assert.False(.Button1.Enabled)
                .NumericUpDown6.Value = 12
                Assert.True(.Button1.Enabled)
            End With
        End Sub)
    End Sub

    <Fact>
    Sub NahledGrafiky()
        Spustit(Sub()
            NovaDeska()
            With OknoNastaveni()
                Napsat(.ComboBox3, "DIL-PS")
                Vyvolat(.Label8, "OnMouseEnter")
                ' Hovering Label8 shows the graphic's preview, here 64 pixels wide.
                Assert.True(.PictureBox1.Visible)
                Assert.Equal(64, .PictureBox1.Image.Width)
                Vyvolat(.Label8, "OnMouseLeave")
                ' Leaving the label hides the preview again.
                Assert.False(.PictureBox1.Visible)
            End With
        End Sub)
    End Sub

    <Fact>
    Sub CelkovaHmotnost()
        Spustit(Sub()
            NovaDeska()
            With OknoNastaveni()
                .NumericUpDown1.Value = 2
                Pridat("PL6-B16/3", "")
                .NumericUpDown4.Value = 2
                Pridat("PFIM-25/4/003", "")
                ' The total spans all rows: 370 g in row 1 plus 240 g in row 2 make 610 g.
                Assert.Equal("Celková hmotnost: 610 g", .Label16.Text)
                .ListView1.Items(0).Selected = True
                Klik(.Button2)
                ' NumericUpDown4 is still 2, so item 0 is the 240 g device; removing it leaves 370
                ' g.
                Assert.Equal("Celková hmotnost: 370 g", .Label16.Text)
            End With
        End Sub)
    End Sub
End Class
