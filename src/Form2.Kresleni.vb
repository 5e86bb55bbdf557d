' Edits a board of devices laid out in rows and draws it onto Form1's picture. The data lives in
' the arrays Pristroje (row, device, field) and PocetPristroju, with PocetRad as the row count.
' ListView1 shows the one row that NumericUpDown4 picks: VyplněniLV copies the arrays into it, the
' button handlers edit the list, and UlozeniZmenyRady writes it back through UlozitDoPameti. When
' CheckBox2 is set, UlozeniZmenyRady also starts Timer1, so Vykresleni redraws once. Vykresleni
' lays out the title, the wrapped text and the device boxes at MeritkoKresleni pixels per unit,
' then hands the bitmap to Form1.PictureBox5, which printing and PNG export use after a fresh
' redraw. Import reads a .dbm file as a fixed sequence of lines into the same arrays and controls,
' the export handlers write tab-separated text per device, and UlozeniOkna stores control state in
' My.Settings.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    '****************************************
    '***********Proměnné do formu Form2******
    '****************************************
    '****************************************
    '********** Konec proměnných do formu Form2

    Private Sub NajdutiModulu()
        ' Searches Typ for the ComboBox3 text, ignoring case. On a match, the same index in
        ' PocetModulu, ObrazekModulu and HmotnostModulu fills the poles, graphics and
        ' NumericUpDown9 inputs, which are then locked. Those arrays must hold at least as many
        ' entries as Typ.
        For i = 0 To Typ.Length - 1
            If Typ(i).ToUpper = ComboBox3.Text.ToUpper Then
                NumericUpDown3.Value = PocetModulu(i)
                GrafikaModulu = ObrazekModulu(i)
                NumericUpDown9.Value = HmotnostModulu(i)
                If GrafikaModulu = "" Then
                    Label8.Text = "Grafika: N/A"
                Else
                    Label8.Text = "Grafika: " & GrafikaModulu.ToLower & ".png"
                End If

                NumericUpDown9.Enabled = False
                NumericUpDown3.Enabled = False
                ComboBox3.Text = ComboBox3.Text.ToUpper
                ' Setting the counter to its last value ends the loop after this pass. Without it,
                ' later non-matching entries would reach the Else branch and clear and unlock what
                ' this match just set.
                i = Typ.Length - 1 'ať to skočí ven z cyklu
            Else
                ' A non-match clears the graphics and unlocks the inputs, so when no entry
                ' matches, the user can type the poles and NumericUpDown9 freely.
                GrafikaModulu = ""
                Label8.Text = "Grafika: N/A"
                NumericUpDown3.Enabled = True
                NumericUpDown9.Enabled = True
            End If
        Next
    End Sub

    Private Sub Tisk()
        ' Nothing is previewed or printed unless the printer dialog is confirmed, and each call
        ' copies the chosen settings onto a new document.
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim TiskDokument As New Printing.PrintDocument
            Dim NahledTisk As New PrintPreviewDialog
            ' The handler is attached before the preview opens, because the preview renders its
            ' pages through PrintPage.
            AddHandler TiskDokument.PrintPage, AddressOf Me.TiskDokument_PrintPage
            TiskDokument.PrinterSettings = PrintDialog1.PrinterSettings

            ' Orientation follows the shape of the displayed picture: wider than tall prints
            ' landscape, and a square picture prints portrait.
            If Form1.PictureBox5.Width > Form1.PictureBox5.Height Then
                TiskDokument.DefaultPageSettings.Landscape = True
            Else
                TiskDokument.DefaultPageSettings.Landscape = False
            End If

            NahledTisk.Document = TiskDokument
            ' Mono's preview has no action behind its print button, and its status dialog sends
            ' nothing to the printer: print the document from that button directly.
            For Each Prvek As Control In NahledTisk.Controls
                If TypeOf Prvek Is ToolBar Then AddHandler CType(Prvek, ToolBar).ButtonClick, Sub(s, a) If a.Button.ToolTipText = "Print" Then TiskDokument.PrintController = New Printing.StandardPrintController : TiskDokument.Print()
            Next
            ' The preview is two thirds of Form1 in each dimension, so a 1200 by 900 form gives an
            ' 800 by 600 preview.
            NahledTisk.Width = Form1.Width / 1.5
            NahledTisk.Height = Form1.Height / 1.5
            NahledTisk.ShowDialog()
        End If
        ' TopMost is set back here whether or not the dialog was confirmed;
        ' ToolStripMenuItem3_Click clears it before calling Tisk.
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' Scales Form1.PictureBox5's image uniformly to fit the page inside a 20 px margin on every
    ''' side, so it is never stretched.
    ''' </summary>
    Private Sub TiskDokument_PrintPage(ByVal sender As Object,
ByVal e As Printing.PrintPageEventArgs)
        ' PrintPage event
        'pý ale je tenhle výměr obrazku svinstvo
        '=====================================================================================

        Dim VyskaVelke As Integer = Form1.PictureBox5.Image.Height
        Dim SirkaVelka As Integer = Form1.PictureBox5.Image.Width
        Dim Vyska, Sirka As Integer

        ' Page height and width swap when the picture is landscape, matching the orientation Tisk
        ' chose. The 40 reserves 20 on each side, which is where DrawImage starts the image.
        If Form1.PictureBox5.Width <= Form1.PictureBox5.Height Then 'NA VYSKU
            Vyska = PrintDocument1.DefaultPageSettings.PaperSize.Height - 40
            Sirka = PrintDocument1.DefaultPageSettings.PaperSize.Width - 40
        Else
            Vyska = PrintDocument1.DefaultPageSettings.PaperSize.Width - 40
            Sirka = PrintDocument1.DefaultPageSettings.PaperSize.Height - 40
        End If
        Dim V1 As Double = Vyska / VyskaVelke
        Dim S1 As Double = Sirka / SirkaVelka
        Dim S, V As Integer 'S = Šířka; V = Výška
        Dim Meritko As Double

        ' The smaller ratio wins so both sides fit. On a landscape page of 827 by 1169, Vyska is
        ' 787 and Sirka is 1129. An 800 by 600 image then gives V1 ≈ 1.312 and S1 ≈ 1.411, so
        ' Meritko ≈ 1.312 and the image is drawn about 1049 by 787.
        If V1 < S1 Then
            Meritko = V1
        Else
            Meritko = S1
        End If
        S = SirkaVelka * Meritko
        V = VyskaVelke * Meritko

        e.Graphics.DrawImage(Form1.PictureBox5.Image, 20, 20, S, V)
    End Sub

    ''' <summary>
    ''' Redraws first so the printout matches the current data. TopMost stays cleared while the
    ''' print dialogs are open, and Tisk sets it back.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        Vykresleni()
        Me.TopMost = False
        Tisk()
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        ' When help.pdf sits next to the executable, it opens with the system's default handler;
        ' otherwise a warning appears and the web page opens instead.
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\help.pdf") Then
            System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\help.pdf")
        Else
            MsgBox("Nelze najít soubor nápovědy", MsgBoxStyle.Exclamation)
            System.Diagnostics.Process.Start("http://www.vendor.example/dbmaker")
        End If
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        ' Hides this form before opening the web page.
        Me.Visible = False
        System.Diagnostics.Process.Start("http://www.vendor.example/dbmaker")
    End Sub

    ''' <summary>
    ''' Rebuilds the list every time the drop-down opens, filtered by the typed text; both sides are
    ''' upper-cased, so case is ignored. With CheckBox3 set and some text typed, the text is a Like
    ''' pattern, so "NY*" keeps entries that start with NY. Otherwise it is a substring match, and
    ''' empty text lists every entry of Kabely.
    ''' </summary>
    Private Sub ComboBox2_DropDown(sender As Object, e As EventArgs) Handles ComboBox2.DropDown
        ComboBox2.Items.Clear()
        For i = 0 To Kabely.Length - 1
            If CheckBox3.Checked And ComboBox2.Text.Length <> 0 Then
                If Kabely(i).ToUpper Like ComboBox2.Text.ToUpper Then
                    ComboBox2.Items.Add(Kabely(i))
                End If
            Else
                If Kabely(i).ToUpper.Contains(ComboBox2.Text.ToUpper) Then
                    ComboBox2.Items.Add(Kabely(i))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies six column widths, the option check boxes, VyskaModulu and the opacity into
    ''' My.Settings and saves them. Opacity is stored as a percent, so 0.85 becomes 85, the same
    ''' scale ComboBox1 uses.
    ''' </summary>
    Private Sub UlozeniOkna()
        My.Settings.wdt1 = ListView1.Columns.Item(0).Width
        My.Settings.wdt2 = ListView1.Columns.Item(1).Width
        My.Settings.wdt3 = ListView1.Columns.Item(2).Width
        My.Settings.wdt4 = ListView1.Columns.Item(3).Width
        My.Settings.wdt5 = ListView1.Columns.Item(4).Width
        My.Settings.wdt6 = ListView1.Columns.Item(5).Width
        My.Settings.ShowImgs = CheckBox1.Checked
        My.Settings.realtimedraw = CheckBox2.Checked
        My.Settings.AdvancedSearch = CheckBox3.Checked
        My.Settings.ShowHelpLine = CheckBox4.Checked
        My.Settings.StartMaximized = CheckBox5.Checked
        My.Settings.SkrytPriMinimalizaci = CheckBox6.Checked
        My.Settings.Vyhlazovani = CheckBox7.Checked
        My.Settings.VyskaModulu = VyskaModulu
        My.Settings.nepruhlednost = (Opacity * 100)
        ' Konec may end the program with End, which skips saving the settings on exit.
        My.Settings.Save()
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click

        ' Restores fixed column widths; like UlozeniOkna, this expects ListView1 to have at least
        ' six columns.
        ListView1.Columns.Item(0).Width = 34
        ListView1.Columns.Item(1).Width = 34
        ListView1.Columns.Item(2).Width = 100
        ListView1.Columns.Item(3).Width = 100
        ListView1.Columns.Item(4).Width = 200
        ListView1.Columns.Item(5).Width = 60


    End Sub

    Private Sub CheckBox1_Click(sender As Object, e As EventArgs) Handles CheckBox1.Click
        ' Only marks the document as changed; the image option takes effect at the next
        ' Vykresleni, which reads CheckBox1.
        Zmeneno = True
    End Sub


    ''' <summary>
    ''' Splits text into lines that TextRenderer measures as no wider than vMaxWidth in vFont.
    ''' Surrounding spaces are trimmed, and text that already fits comes back as a single line.
    ''' </summary>
    Public Shared Function WordWrap(ByVal vText As String,
ByVal vFont As Font, ByVal vMaxWidth As Integer) As String()
        ' Razdeleni textu na radky
        Dim vLines As New List(Of String)
        Dim vCurrentText As String = vText.Trim
        Dim vTextWidth As Integer
        Dim vTextSizeInPixels As Size = TextRenderer.MeasureText(vCurrentText, vFont)
        vTextWidth = vTextSizeInPixels.Width
        If vTextWidth <= vMaxWidth Then
            vLines.Add(vCurrentText)
            Return vLines.ToArray
        End If

        ' Drops one character at a time until the text fits, keeping at least one. The cut then
        ' moves back to the last space so words stay whole. A run with no space is split at the
        ' width instead.
        Do While vTextWidth > vMaxWidth AndAlso vCurrentText.Length > 1
            vCurrentText = vCurrentText.Remove(vCurrentText.Length - 1, 1).Trim
            vTextSizeInPixels = TextRenderer.MeasureText(vCurrentText, vFont)
            vTextWidth = vTextSizeInPixels.Width
        Loop

        Dim vIndex As Integer
        ' For example, if "alpha beta gamma" shrinks to "alpha beta ga" before it fits, the cut
        ' moves back to "alpha beta" and "gamma" is wrapped on the next pass.
        vIndex = vCurrentText.LastIndexOf(" "c)
        If vIndex > -1 Then
            vCurrentText = vCurrentText.Remove(vIndex, vCurrentText.Length - vIndex)
        End If
        vLines.Add(vCurrentText)

        ' The remainder is taken from the trimmed input and wrapped recursively, so the result
        ' always holds at least one line.
        Dim vRemainedText As String = vText.Trim.Remove(0, vCurrentText.Length).Trim
        ' The trimmed input starts with a non-space, so any space found lies past index 0. Each
        ' pass therefore keeps at least one character, the remainder gets shorter, and the
        ' recursion ends.
        vLines.AddRange(WordWrap(vRemainedText, vFont, vMaxWidth))

        Return vLines.ToArray
    End Function

    ''' <summary>
    ''' While the pointer is over Label8, shows the module graphic from the imgs folder beside the
    ''' executable. The previous image is disposed before the new one replaces it, and nothing
    ''' changes when the file is missing.
    ''' </summary>
    Private Sub Label8_MouseEnter(sender As Object, e As EventArgs) Handles Label8.MouseEnter
        If GrafikaModulu = "" Then
        Else
            Dim NazevGrafiky As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "imgs", GrafikaModulu.ToLower & ".png")
            If System.IO.File.Exists(NazevGrafiky) Then
                PictureBox1.Image?.Dispose()
                PictureBox1.Image = Drawing.Bitmap.FromFile(NazevGrafiky)
                PictureBox1.Visible = True
            End If

        End If
    End Sub

    Private Sub Label8_MouseLeave(sender As Object, e As EventArgs) Handles Label8.MouseLeave
        ' Only hides the preview; the loaded image stays assigned until the next hover replaces
        ' it.
        PictureBox1.Visible = False
    End Sub

    ''' <summary>
    ''' Works as a one-shot: a tick redraws and stops the timer, so several changes made before it
    ''' fires cause one redraw.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Vykresleni()
        Timer1.Enabled = False
    End Sub

    Private Sub NumericUpDown8_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown8.ValueChanged
        ' Import sets this control too, so loading a file with a different module height also
        ' marks the document changed.
        VyskaModulu = NumericUpDown8.Value
        Zmeneno = True
    End Sub

    Private Sub NumericUpDown8_Click(sender As Object, e As EventArgs) Handles NumericUpDown8.Click
        Zmeneno = True
        If CheckBox2.Checked Then
            Timer1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Buttons 7, 8 and 9 each restore one default: 17.6 for NumericUpDown7, and 45 for
    ''' NumericUpDown8 and NumericUpDown5. Each then schedules a redraw when CheckBox2 is set.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        NumericUpDown7.Value = 17.6
        Zmeneno = True
        If CheckBox2.Checked Then
            Timer1.Enabled = True
        End If
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        NumericUpDown8.Value = 45
        Zmeneno = True
        If CheckBox2.Checked Then
            Timer1.Enabled = True
        End If
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        NumericUpDown5.Value = 45
        Zmeneno = True
        If CheckBox2.Checked Then
            Timer1.Enabled = True
        End If
    End Sub

    Private Sub NumericUpDown6_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown6.ValueChanged

        ' NumericUpDown6 is a pole limit compared with pocetPoluVRade, the pole sum of the row
        ' shown in ListView1. With a limit of 12, a row of 10 poles stays white, 11 turns
        ' NavajoWhite because fewer than two poles remain, and 12 or more also disables Button1
        ' and Button14.
        If (pocetPoluVRade > NumericUpDown6.Value - 2) Then
            NumericUpDown6.BackColor = Color.NavajoWhite
        Else
            NumericUpDown6.BackColor = Color.White
        End If
        If pocetPoluVRade >= NumericUpDown6.Value Then
            Button1.Enabled = False
            Button14.Enabled = False
        Else
            Button1.Enabled = True
            Button14.Enabled = True
        End If

    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        ' Redraws first so the file matches the data. The name defaults to NazevSouboru, and
        ' ".png" is appended when missing in any case, so "plan" becomes "plan.png" while
        ' "plan.PNG" is kept.
        Vykresleni()
        SaveFileDialog1.FileName = NazevSouboru
        SaveFileDialog1.Filter = "Obrázek PNG|*.png"
        SaveFileDialog1.DefaultExt = "png"
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Not SaveFileDialog1.FileName.EndsWith(".png", StringComparison.OrdinalIgnoreCase) Then
                SaveFileDialog1.FileName += ".png"
            End If
            Form1.PictureBox5.Image.Save(SaveFileDialog1.FileName)
        End If
    End Sub

    Private Sub PopisuToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PopisuToolStripMenuItem1.Click
        SaveFileDialog1.FileName = NazevSouboru
        SaveFileDialog1.Filter = "Soubor CSV|*.csv|Soubor TXT|*.txt"
        SaveFileDialog1.DefaultExt = "csv"
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                ' The writer replaces an existing file, whose replacement the dialog confirms.
                ' Output is UTF-16 text with tab-separated fields despite the CSV extension.
                Dim WtStrWr As New IO.StreamWriter(SaveFileDialog1.FileName, False, System.Text.Encoding.Unicode)
                ' Writes one line per device: row.device, a tab, then field 5. Row 2, device 3
                ' gives "2.3", a tab, then its text. The loops start at 1, so index 0 entries are
                ' never written.
                For i = 1 To PocetRad
                    For j = 1 To PocetPristroju(i)
                        WtStrWr.WriteLine(i.ToString & "." & j.ToString & vbTab & Pristroje(i, j, 5))
                    Next
                    ' Writing NewLine with WriteLine emits two line breaks, which leaves a blank
                    ' line after each row.
                    WtStrWr.WriteLine(Environment.NewLine)
                Next
                WtStrWr.Close()
            Catch ex As Exception
                MsgBox("Chyba při zápisu do souboru." & Environment.NewLine & ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End If
    End Sub

    Private Sub PristrojuToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PristrojuToolStripMenuItem1.Click
        SaveFileDialog1.FileName = NazevSouboru
        SaveFileDialog1.Filter = "Soubor CSV|*.csv|Soubor TXT|*.txt"
        SaveFileDialog1.DefaultExt = "csv"
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                Dim WtStrWr As New IO.StreamWriter(SaveFileDialog1.FileName, False, System.Text.Encoding.Unicode)
                For i = 1 To PocetRad
                    For j = 1 To PocetPristroju(i)
                        ' Same layout as the description export, but with field 3 followed by the
                        ' pole count from field 2, e.g. "1.1", a tab, then the field 3 text and
                        ' "(2-pól)". This handler's message leaves out the exception text.
                        WtStrWr.WriteLine(i.ToString & "." & j.ToString & vbTab & Pristroje(i, j, 3) & " (" & Pristroje(i, j, 2) & "-pól)")
                    Next
                    WtStrWr.WriteLine(Environment.NewLine)
                Next
                WtStrWr.Close()
            Catch
                MsgBox("Chyba při zápisu do souboru", MsgBoxStyle.Exclamation)
            End Try
        End If
    End Sub

    Private Sub CelkovyToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CelkovyToolStripMenuItem1.Click
        SaveFileDialog1.FileName = NazevSouboru
        SaveFileDialog1.Filter = "Soubor CSV|*.csv|Soubor TXT|*.txt"
        SaveFileDialog1.DefaultExt = "csv"
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                Dim WtStrWr As New IO.StreamWriter(SaveFileDialog1.FileName, False, System.Text.Encoding.Unicode)
                ' Starts with a header line and a blank line. Each device line then holds the
                ' field 3 text with its poles and the field 5 text, separated by tabs.
                WtStrWr.WriteLine("Řada.Přístroj" & vbTab & "Typ přístroje (počet pólů)" & vbTab & "Popis")
                WtStrWr.WriteLine()
                For i = 1 To PocetRad
                    For j = 1 To PocetPristroju(i)
                        WtStrWr.WriteLine(i.ToString & "." & j.ToString & vbTab & Pristroje(i, j, 3) & " (" & Pristroje(i, j, 2) & "-pól)" & vbTab & Pristroje(i, j, 5))
                    Next
                    WtStrWr.WriteLine(Environment.NewLine)
                Next
                WtStrWr.Close()
            Catch ex As Exception
                MsgBox("Chyba při zápisu do souboru." & Environment.NewLine & ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Inserts today's date as text at the caret position of TextBox6.
        TextBox6.Text = TextBox6.Text.Insert(TextBox6.SelectionStart, Date.Today)
    End Sub

    Private Sub JeKDispoziciNovaVerzeProgramuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles JeKDispoziciNovaVerzeProgramuToolStripMenuItem.Click
        ' Same behaviour as ToolStripMenuItem4_Click.
        Me.Visible = False
        System.Diagnostics.Process.Start("http://www.vendor.example/dbmaker")
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim Polozka As ListViewItem
        ' Moves the selected item up one place; index 0 is excluded because it has nowhere to go.
        If ListView1.SelectedItems.Count > 0 AndAlso ListView1.SelectedIndices(0) > 0 Then
            Polozka = New ListViewItem(ListView1.SelectedItems(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray)
            ' A new item from the texts, since Mono draws only the first column of a Clone.
            ' After inserting above, the original stands two places below the clone, so the
            ' RemoveAt call deletes the original and not the clone, wherever the selection went.
            ListView1.Items.Insert(ListView1.SelectedIndices(0) - 1, Polozka)
            ListView1.Items.RemoveAt(Polozka.Index + 2)

            Polozka.Selected = True
            ' The new order goes straight back into Pristroje, so it survives switching rows.
            UlozeniZmenyRady()
        End If
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click

        Dim Polozka As ListViewItem
        ' Moves the selected item down one place; the last item is excluded.
        If ListView1.SelectedItems.Count > 0 AndAlso ListView1.SelectedIndices(0) < ListView1.Items.Count - 1 Then
            Polozka = New ListViewItem(ListView1.SelectedItems(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray)


            ' The index is +2 because the original still occupies its slot. For example, with the
            ' item at 3, inserting at 5 puts the clone after item 4. Removing the original, two
            ' places above the clone, then leaves the clone at 4.
            ListView1.Items.Insert(ListView1.SelectedIndices(0) + 2, Polozka)
            ListView1.Items.RemoveAt(Polozka.Index - 2)

            Polozka.Selected = True
            UlozeniZmenyRady()
        End If
    End Sub

    Private Sub Import()
        ' Reads the file at CestaKSouboru line by line, each field taken by position, so every
        ' field must appear in exactly this order. Numeric lines are converted implicitly, so a
        ' line that is not a number raises an exception, which the Catch below handles.
        NazevSouboru = System.IO.Path.GetFileNameWithoutExtension(CestaKSouboru)
        Try
            Using TxtFile As New IO.StreamReader(CestaKSouboru)
            Dim sVelikost As Single
            Dim sFontové, sTučně, sKurzíva, sPodtrženo As String


            NadpisDokumentu = TxtFile.ReadLine
            TextBox5.Text = NadpisDokumentu

            ' The extra text is stored on one line with its breaks written as the literal
            ' characters \r\n, which are turned back into real line breaks here.
            DoplnkovyText = TxtFile.ReadLine().Replace("\r\n", Environment.NewLine)
            TextBox6.Text = DoplnkovyText

            ' Only the exact text "1" checks the box; anything else clears it.
            If TxtFile.ReadLine = "1" Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If

            'Font Nadpisu
            sVelikost = TxtFile.ReadLine
            ' Each font block is five lines: size, family name, then "True" or "False" for bold,
            ' italic and underline.
            sFontové = TxtFile.ReadLine
            sTučně = TxtFile.ReadLine
            sKurzíva = TxtFile.ReadLine
            sPodtrženo = TxtFile.ReadLine

            FontNadpisu = New Font(sFontové, sVelikost, FontStyle.Regular)
            ' Each true flag adds its style to the font.
            If sTučně = "True" Then FontNadpisu = New Font(sFontové, sVelikost, FontNadpisu.Style Or FontStyle.Bold)
            If sKurzíva = "True" Then FontNadpisu = New Font(sFontové, sVelikost, FontNadpisu.Style Or FontStyle.Italic)
            ' With bold and underline set, the font goes Regular, then Bold, then Bold Or
            ' Underline; a flag other than "True" is skipped.
            If sPodtrženo = "True" Then FontNadpisu = New Font(sFontové, sVelikost, FontNadpisu.Style Or FontStyle.Underline)

            'Font doplnkového textu
            sVelikost = TxtFile.ReadLine
            sFontové = TxtFile.ReadLine
            sTučně = TxtFile.ReadLine
            sKurzíva = TxtFile.ReadLine
            sPodtrženo = TxtFile.ReadLine

            FontDoplnkovyText = New Font(sFontové, sVelikost, FontStyle.Regular)
            If sTučně = "True" Then FontDoplnkovyText = New Font(sFontové, sVelikost, FontDoplnkovyText.Style Or FontStyle.Bold)
            If sKurzíva = "True" Then FontDoplnkovyText = New Font(sFontové, sVelikost, FontDoplnkovyText.Style Or FontStyle.Italic)
            If sPodtrženo = "True" Then FontDoplnkovyText = New Font(sFontové, sVelikost, FontDoplnkovyText.Style Or FontStyle.Underline)

            'Font do modulu
            sVelikost = TxtFile.ReadLine
            sFontové = TxtFile.ReadLine
            sTučně = TxtFile.ReadLine
            sKurzíva = TxtFile.ReadLine
            sPodtrženo = TxtFile.ReadLine

            FontDoModulu = New Font(sFontové, sVelikost, FontStyle.Regular)
            If sTučně = "True" Then FontDoModulu = New Font(sFontové, sVelikost, FontDoModulu.Style Or FontStyle.Bold)
            If sKurzíva = "True" Then FontDoModulu = New Font(sFontové, sVelikost, FontDoModulu.Style Or FontStyle.Italic)
            If sPodtrženo = "True" Then FontDoModulu = New Font(sFontové, sVelikost, FontDoModulu.Style Or FontStyle.Underline)


            SirkaModulu = TxtFile.ReadLine
            ' A module width outside 10 to 250 falls back to 45, so 5 or 300 becomes 45 while 10
            ' and 250 are kept.
            If SirkaModulu < 10 Then SirkaModulu = 45
            If SirkaModulu > 250 Then SirkaModulu = 45
            NumericUpDown7.Value = SirkaModulu

            Mezera = TxtFile.ReadLine
            ' A gap outside 10 to 1000 falls back to 45.
            If Mezera < 10 Then Mezera = 45
            If Mezera > 1000 Then Mezera = 45
            NumericUpDown5.Value = Mezera

            PocetRad = TxtFile.ReadLine
            NumericUpDown1.Value = PocetRad
            ' Counts follow for 33 rows (0 to 32), then device fields for 33 rows by 65 devices by
            ' 33 fields, 70785 lines in all, with the field index varying fastest. Unused slots
            ' take up a line each as well.
            For i = 0 To 32
                PocetPristroju(i) = TxtFile.ReadLine
            Next
            For i = 0 To 32
                For j = 0 To 64
                    For k = 0 To 32
                        Pristroje(i, j, k) = TxtFile.ReadLine
                    Next
                Next
            Next

            ' The pole limit, the CheckBox4 flag and the module height come after the grid.
            NumericUpDown6.Value = CInt(TxtFile.ReadLine)


            If TxtFile.ReadLine = "1" Then
                CheckBox4.Checked = True
            Else
                CheckBox4.Checked = False
            End If
            VyskaModulu = TxtFile.ReadLine
            ' The height check uses <= 10, so a height of 10 falls back to 45, while a width of 10
            ' is kept.
            If VyskaModulu <= 10 Then VyskaModulu = 45
            If VyskaModulu > 250 Then VyskaModulu = 45
            NumericUpDown8.Value = VyskaModulu

            End Using
        Catch ex As Exception
            ' Without the path, Save asks where to write instead of overwriting the file.
            CestaKSouboru = ""
            MsgBox("Chyba při otevírání souboru " & NazevSouboru & Environment.NewLine & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' Runs even after a failed read, so the list shows whatever had been loaded before the
        ' error.
        VyplněniLV()
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
        OpenFileDialog1.Filter = "Soubor DBM|*.dbm"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The path is stored before Import reads it. After loading, the board is redrawn, Save
            ' is enabled and the name goes into Form1's title.
            CestaKSouboru = OpenFileDialog1.FileName
            Import()
            Vykresleni()
            UložitToolStripMenuItem1.Enabled = True
            NazevSouboru = System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
            Form1.Text = NazevSouboru & " - DBMaker"

        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The text is read as a percent, so "80" gives 0.8; CType throws on text that is not a
        ' number.
        Me.Opacity = CType(ComboBox1.Text, Single) / 100
    End Sub
    ''' <summary>
    ''' Pixels per millimetre of the drawn board: a one-pole module of 17.5 mm is 87.5 px wide,
    ''' enough for a two-digit number in the 32 pt module font.
    ''' </summary>
    Const MeritkoKresleni As Single = 5

    ''' <summary>
    ''' Sizes Form1's canvas from the data first and then draws onto it. The order matters: the
    ''' title, the wrapped text and each row's pole span fix the width, and the width fixes how the
    ''' text wraps.
    ''' </summary>
    Public Sub Vykresleni()
        Const Okraj As Integer = 20
        ' Row pitch is the module height plus Mezera, which leaves room for descriptions under the
        ' boxes; 45 and 45 at scale 5 give 450 px per row.
        Dim Krok As Single = (VyskaModulu + Mezera) * MeritkoKresleni
        Dim Nadpis As Size = TextRenderer.MeasureText(NadpisDokumentu, FontNadpisu)
        ' Width is the largest of 400 px, the title, and each row's pole span. For example, 12
        ' poles at SirkaModulu 17.6 need 12 × 17.6 × 5 = 1056 px. With CheckBox4 set, a row spans
        ' at least NumericUpDown6 poles.
        Dim Sirka As Integer = Math.Max(400, Nadpis.Width)
        For i = 1 To PocetRad
            Dim Polu As Single = PoluVRade(i)
            If CheckBox4.Checked Then Polu = Math.Max(Polu, NumericUpDown6.Value)
            Sirka = Math.Max(Sirka, Polu * SirkaModulu * MeritkoKresleni)
        Next

        ' The extra text keeps its own line breaks and wraps each paragraph to the board's width.
        Dim Radky As New List(Of String)
        ' Splitting on LF alone leaves a CR at the end of each paragraph, and the Trim inside
        ' WordWrap removes it.
        For Each Odstavec In DoplnkovyText.Split(vbLf)
            Radky.AddRange(WordWrap(Odstavec, FontDoplnkovyText, Sirka))
        Next
        Dim VyskaRadku As Integer = FontDoplnkovyText.Height
        ' Zacatek is where the first row begins: top margin, title height, one line height per
        ' wrapped line, then another margin. A 40 px title and three 15 px lines give 20 + 40 + 45
        ' + 20 = 125.
        Dim Zacatek As Integer = Okraj + Nadpis.Height + Radky.Count * VyskaRadku + Okraj

        Form1.PictureBox1.Width = Sirka + 2 * Okraj
        ' Two rows at 450 px starting from 125 give a height of 125 + 900 + 20 = 1045.
        Form1.PictureBox1.Height = Zacatek + PocetRad * Krok + Okraj
        ' PictureBox1 is resized before InicializaceTabule is called, and all drawing goes through
        ' Form1.grp, which is read after that call.
        Form1.InicializaceTabule()
        Dim g As Graphics = Form1.grp
        Dim Stred As New StringFormat With {.Alignment = StringAlignment.Center}

        g.DrawString(NadpisDokumentu, FontNadpisu, Brushes.Black, Okraj, Okraj)
        For k = 0 To Radky.Count - 1
            g.DrawString(Radky(k), FontDoplnkovyText, Brushes.Black, Okraj, Okraj + Nadpis.Height + k * VyskaRadku)
        Next

        For i = 1 To PocetRad
            Dim x As Single = Okraj
            Dim y As Single = Zacatek + (i - 1) * Krok
            If CheckBox4.Checked Then
                ' The loop bound is inclusive, so n pole slots get n + 1 divider lines.
                For k = 0 To Math.Max(PoluVRade(i), NumericUpDown6.Value)
                    g.DrawLine(Pens.LightGray, x + k * SirkaModulu * MeritkoKresleni, y, x + k * SirkaModulu * MeritkoKresleni, y + VyskaModulu * MeritkoKresleni)
                Next
            End If
            For j = 1 To PocetPristroju(i)
                ' The box width comes from field 2's poles, so 2 poles at SirkaModulu 17.6 give
                ' 176 px. Because x advances by each width, boxes in a row sit side by side.
                Dim Box As New RectangleF(x, y, PocetPolu(Pristroje(i, j, 2)) * SirkaModulu * MeritkoKresleni, VyskaModulu * MeritkoKresleni)
                Dim Obrazek As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "imgs", LCase(Pristroje(i, j, 6)) & ".png")
                ' The image is drawn before the border and the number, so both stay on top. Using
                ' disposes each image right after drawing, which releases its file, and every
                ' redraw reloads every image.
                If CheckBox1.Checked And IO.File.Exists(Obrazek) Then
                    Using Img As Image = Image.FromFile(Obrazek)
                        g.DrawImage(Img, Box)
                    End Using
                End If
                g.DrawRectangle(Pens.Black, Box.X, Box.Y, Box.Width, Box.Height)
                g.DrawString(Pristroje(i, j, 1), FontDoModulu, Brushes.Black, Box, Stred)
                ' The description wraps to the box width and hangs below the box, in the Mezera
                ' gap.
                Dim Popis() As String = WordWrap(Pristroje(i, j, 5), FontDoplnkovyText, Box.Width)
                For k = 0 To Popis.Length - 1
                    g.DrawString(Popis(k), FontDoplnkovyText, Brushes.Black, x, Box.Bottom + k * VyskaRadku)
                Next
                x += Box.Width
            Next
        Next

        ' The displayed copy keeps the zoom it had.
        Form1.PictureBox5.Image = Form1.TBitmap
        Form1.PictureBox5.Width = Form1.PictureBox1.Width * Form1.Zvetseni
        Form1.PictureBox5.Height = Form1.PictureBox1.Height * Form1.Zvetseni
        ' Form1 recalculates its sizes after the resize, then the weight total and the print menu
        ' item are refreshed.
        Form1.VypocetVelikosti()
        VypocetHmotnosti()
    End Sub

    ''' <summary>
    ''' Poles as stored in field 2, written with a decimal comma or point.
    ''' </summary>
    Private Function PocetPolu(Text As String) As Single
        ' Val reads up to the first character that cannot be part of a number. So "1,5" becomes
        ' 1.5, "2-pól" gives 2, and empty text gives 0.
        Return Val(Replace(Text, ",", "."))
    End Function

    Private Function PoluVRade(Rada As Integer) As Single
        ' A row holding devices of 1, 1.5 and 3 poles sums to 5.5.
        Dim Polu As Single = 0
        For j = 1 To PocetPristroju(Rada)
            Polu += PocetPolu(Pristroje(Rada, j, 2))
        Next
        Return Polu
    End Function

    ''' <summary>
    ''' Sums the weights of the whole board; printing is enabled once the board holds a device.
    ''' </summary>
    Private Sub VypocetHmotnosti()
        ' Pristroju counts devices across all rows only to decide whether printing is enabled.
        Dim Pristroju As Integer = 0
        celkovaHmotnost = 0
        For i = 1 To PocetRad
            Pristroju += PocetPristroju(i)
            For j = 1 To PocetPristroju(i)
                ' Field 7 goes through Val, so "120" and "35.5" add up to 155.5, and text that is
                ' not a number counts as 0.
                celkovaHmotnost += Val(Pristroje(i, j, 7))
            Next
        Next
        Label16.Text = "Celková hmotnost: " & celkovaHmotnost & " g"
        ToolStripMenuItem3.Enabled = Pristroju > 0
    End Sub

    ''' <summary>
    ''' Shows the row that NumericUpDown4 picks, one item a device, fields 1 to 7 as columns.
    ''' </summary>
    Private Sub VyplněniLV()
        ' NumericUpDown4 picks the row; the arrays are only read here.
        Dim Rada As Integer = NumericUpDown4.Value
        ListView1.Items.Clear()
        For j = 1 To PocetPristroju(Rada)
            ' Hodnoty(6) holds seven elements, indices 0 to 6, so fields 1 to 7 map to columns 0
            ' to 6 and field 0 is never shown.
            Dim Hodnoty(6) As String
            For k = 0 To 6
                Hodnoty(k) = Pristroje(Rada, j, k + 1)
            Next
            ListView1.Items.Add(New ListViewItem(Hodnoty))
        Next
        ' Refreshes pocetPoluVRade, which NumericUpDown6_ValueChanged compares with the limit.
        pocetPoluVRade = PoluVRade(Rada)
        VypocetHmotnosti()
    End Sub

    ''' <summary>
    ''' Stores ListView1's items back into the row that NumericUpDown4 picks.
    ''' </summary>
    Private Sub UlozitDoPameti()
        Dim Rada As Integer = NumericUpDown4.Value
        ' Shrinking a row only lowers its count. Slots past the new count keep their old text, but
        ' the loops here that are bounded by PocetPristroju skip them.
        PocetPristroju(Rada) = ListView1.Items.Count
        For j = 1 To ListView1.Items.Count
            For k = 1 To 7
                Pristroje(Rada, j, k) = ListView1.Items(j - 1).SubItems(k - 1).Text
            Next
        Next
        pocetPoluVRade = PoluVRade(Rada)
        VypocetHmotnosti()
        Zmeneno = True
    End Sub

    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        PocetRad = NumericUpDown1.Value
        ' Keeps the row picker within the row count, then reuses NumericUpDown5_Click with the
        ' same arguments.
        NumericUpDown4.Maximum = PocetRad
        VypocetHmotnosti()
        NumericUpDown5_Click(sender, e)
    End Sub

    Private Sub NumericUpDown4_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4.ValueChanged
        ' Switching rows reloads the list from the arrays; earlier edits are already stored by
        ' UlozeniZmenyRady.
        VyplněniLV()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged
        Dim Vybrano As Boolean = ListView1.SelectedItems.Count > 0
        If Vybrano Then
            Dim Polozka As ListViewItem = ListView1.SelectedItems(0)
            ' NajdutiModulu may fill in and lock inputs from the catalogue. The item's own poles,
            ' graphics and weight then overwrite those values, so the stored values win, while the
            ' locked state still comes from the catalogue match.
            NumericUpDown2.Value = Val(Polozka.SubItems(0).Text)
            ComboBox3.Text = Polozka.SubItems(2).Text
            NajdutiModulu()
            NumericUpDown3.Value = PocetPolu(Polozka.SubItems(1).Text)
            ComboBox2.Text = Polozka.SubItems(3).Text
            TextBox3.Text = Polozka.SubItems(4).Text
            GrafikaModulu = Polozka.SubItems(5).Text
            Label8.Text = If(GrafikaModulu = "", "Grafika: N/A", "Grafika: " & GrafikaModulu.ToLower & ".png")
            NumericUpDown9.Value = Val(Polozka.SubItems(6).Text)
        End If
        ' The delete, edit and move buttons are enabled only while an item is selected.
        Button2.Enabled = Vybrano
        Button3.Enabled = Vybrano
        Button10.Enabled = Vybrano
        Button12.Enabled = Vybrano
    End Sub

    Private Function HodnotyVstupu() As String()
        ' The order must match fields 1 to 7 and the ListView1 columns, because both Button1 and
        ' Button3 rely on it.
        Return {NumericUpDown2.Value.ToString, NumericUpDown3.Value.ToString, ComboBox3.Text, ComboBox2.Text, TextBox3.Text, GrafikaModulu, NumericUpDown9.Value.ToString}
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ListView1.Items.Add(New ListViewItem(HodnotyVstupu))
        ' Moves to the next device number for the next add; the Maximum check avoids assigning a
        ' value out of range.
        If NumericUpDown2.Value < NumericUpDown2.Maximum Then NumericUpDown2.Value += 1
        UlozeniZmenyRady()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If ListView1.SelectedItems.Count > 0 Then
            Dim Hodnoty() As String = HodnotyVstupu()
            For k = 0 To 6
                ListView1.SelectedItems(0).SubItems(k).Text = Hodnoty(k)
            Next
            UlozeniZmenyRady()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If ListView1.SelectedItems.Count > 0 Then
            ' Removing the selected item and storing the row lowers PocetPristroju for this row by
            ' one.
            ListView1.SelectedItems(0).Remove()
            UlozeniZmenyRady()
        End If
    End Sub

    Private Sub UlozeniZmenyRady()
        ' Stores the change first, so Pristroje already holds it when the deferred redraw reads
        ' it.
        UlozitDoPameti()
        If CheckBox2.Checked = True Then
            Timer1.Enabled = True
        End If
    End Sub
End Class
