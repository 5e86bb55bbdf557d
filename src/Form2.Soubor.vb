' Handles the board editor's file work: starting a blank board, opening and saving boards as XML,
' and loading the module and wire catalogues when the window loads. UlozeniXML writes the same
' element names that Otevreni reads. Between them they share CestaKSouboru, the dirty flag
' Zmeneno, the title fields, the three fonts, the size fields and the arrays PocetPristroju and
' Pristroje. Opening a file runs NovySoubor to clear everything, then Otevreni to fill it in, then
' Vykresleni to redraw. Every prompt to save before discarding a board relies on UlozeniXML
' clearing Zmeneno only after a complete write, so a failed save stops the discard.
Imports System.IO
Imports System.Xml

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This menu item starts a new board. On Cancel, when the save dialog is dismissed, or when
    ''' saving fails, nothing is reset and the current board stays.
    ''' </summary>
    Private Sub NovýToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NovýToolStripMenuItem.Click
        ' Zmeneno is set by the edit handlers further down and cleared only by NovySoubor and by a
        ' UlozeniXML call that finishes without an exception.
        If Zmeneno = True Then
            Dim Volba As MsgBoxResult
            Volba = MsgBox("Chcete uložit změny provedené v dokumentu?", MsgBoxStyle.YesNoCancel)
            Select Case Volba
                Case MsgBoxResult.Yes
                    ' An empty path means the board was never saved, or its last load failed, so a
                    ' file name must be asked for before writing.
                    If CestaKSouboru <> "" Then
                        UlozeniXML()
                        ' UlozeniXML leaves Zmeneno True when writing throws, so this test is what
                        ' keeps the current board after a failed save.
                        If Zmeneno Then Exit Sub
                        CestaKSouboru = ""
                        NazevSouboru = "Bez názvu"
                        Form1.Text = NazevSouboru & " - DBMaker"
                        NovySoubor()
                    Else
                        ' Unlike UlozitJako, this dialog is not given the current name or a
                        ' default extension.
                        SaveFileDialog1.Filter = "Soubor DBMX|*.dbmx"
                        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                            CestaKSouboru = SaveFileDialog1.FileName
                            UlozeniXML()
                            If Zmeneno Then Exit Sub
                            CestaKSouboru = ""
                            NazevSouboru = "Bez názvu"
                            Form1.Text = NazevSouboru & " - DBMaker"
                            NovySoubor()
                        End If
                    End If
                ' No discards the changes without writing; Cancel matches no case, so nothing
                ' happens.
                Case MsgBoxResult.No
                    CestaKSouboru = ""
                    NazevSouboru = "Bez názvu"
                    Form1.Text = NazevSouboru & " - DBMaker"
                    NovySoubor()
            End Select
        Else
            CestaKSouboru = ""
            NazevSouboru = "Bez názvu"
            Form1.Text = NazevSouboru & " - DBMaker"
            NovySoubor()
        End If
    End Sub

    ''' <summary>
    ''' Resets the board and the editor controls to a blank default: one row, no modules, the
    ''' default title, fonts and sizes, and empty picker fields. It leaves CestaKSouboru,
    ''' NazevSouboru and the window title alone, so callers set those themselves. The open handler
    ''' uses it as a clean slate before Otevreni fills in the file.
    ''' </summary>
    Private Sub NovySoubor()
        UložitToolStripMenuItem1.Enabled = False
        ToolStripMenuItem3.Enabled = False

        ' Assigning NumericUpDown5 and NumericUpDown7 below raises their ValueChanged handlers,
        ' which set Zmeneno back to True whenever the assigned value differs from the current one.
        Zmeneno = False
        NadpisDokumentu = "Testovací rozvaděč"
        TextBox5.Text = NadpisDokumentu
        DoplnkovyText = ""
        TextBox6.Text = DoplnkovyText
        FontNadpisu = New Font("Microsoft Sans Serif", 32, FontStyle.Bold)
        FontDoplnkovyText = New Font("Microsoft Sans Serif", 16, FontStyle.Regular)
        FontDoModulu = New Font("Microsoft Sans Serif", 32, FontStyle.Bold)
        ' NumericUpDown1 and NumericUpDown4 both show the row count, so both are reset.
        PocetRad = 1
        NumericUpDown1.Value = PocetRad
        NumericUpDown4.Value = PocetRad
        NumericUpDown2.Value = 1
        SirkaModulu = 17.5
        Mezera = 45
        VyskaModulu = 45
        NumericUpDown5.Value = Mezera
        NumericUpDown6.Value = 0
        NumericUpDown7.Value = SirkaModulu
        NumericUpDown8.Value = VyskaModulu
        NumericUpDown9.Value = 0
        CheckBox1.Checked = True
        NumericUpDown3.Value = 1
        ComboBox2.Text = ""
        ComboBox3.Text = ""
        TextBox3.Text = ""
        Button10.Enabled = False
        Button12.Enabled = False
        Button2.Enabled = False
        Button15.Enabled = False
        Button3.Enabled = False
        Button16.Enabled = False
        GrafikaModulu = ""
        Label8.Text = "Grafika: N/A"
        NumericUpDown3.Enabled = True
        NumericUpDown9.Enabled = True

        ' Rows are used from index 1, and row i holds PocetPristroju(i) modules. Clearing from 0
        ' to 32 covers every slot.
        For i As Integer = 0 To 32
            PocetPristroju(i) = 0
        Next

        ' Pristroje is indexed by row, position in the row and field. Fields 1 to 7 hold id,
        ' poles, type, cable, name, picture and weight, in the order UlozeniXML writes them. All
        ' 33 × 65 × 33 = 70 785 cells are emptied.
        For i = 0 To 32
            For j = 0 To 64
                For k = 0 To 32
                    Pristroje(i, j, k) = ""
                Next
            Next
        Next

        ListView1.Items.Clear()
        ' The preview on Form1 is shrunk to 1 by 1 before Form1.InicializaceTabule and the redraw
        ' run.
        Form1.PictureBox1.Width = 1
        Form1.PictureBox1.Height = 1
        Form1.InicializaceTabule()
        Ulozeno = False
        UložitToolStripMenuItem1.Enabled = False
        Vykresleni()

    End Sub

    ''' <summary>
    ''' NovySoubor runs before Otevreni so that rows and modules the file does not mention end up
    ''' empty rather than left over from the previous board.
    ''' </summary>
    Private Sub OtevřítToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles OtevřítToolStripMenuItem1.Click
        OpenFileDialog1.Filter = "Soubor DBMX|*.dbmx"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The path must be set first, because Otevreni reads it and NovySoubor does not reset
            ' it.
            CestaKSouboru = OpenFileDialog1.FileName
            NovySoubor()
            Otevreni()
            Vykresleni()
            ' These lines run even if Otevreni failed and cleared CestaKSouboru. In that case Save
            ' finds an empty path and falls through to UlozitJako.
            UložitToolStripMenuItem1.Enabled = True
            NazevSouboru = Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
            Form1.Text = NazevSouboru & " - DBMaker"
        End If
    End Sub

    ''' <summary>
    ''' Writes the whole board to CestaKSouboru as indented XML. The board root holds one config
    ''' element, then one row element for each row from 1 to PocetRad, each with a quantity and one
    ''' item element per module. The element and attribute names must match the lookups in Otevreni
    ''' exactly, including the spelling moduleheigh. On any exception a message is shown and Zmeneno
    ''' keeps its value; callers test that flag to abort.
    ''' </summary>
    Private Sub UlozeniXML()
        Try
            ' With Nothing as the encoding, XmlTextWriter writes UTF-8. The file is created, or
            ' overwritten if it exists.
            Dim XWriter As New XmlTextWriter(CestaKSouboru, Nothing)
            XWriter.Formatting = Formatting.Indented

            XWriter.WriteStartDocument()
            XWriter.WriteStartElement("board") 'generate root

            XWriter.WriteStartElement("config")
            XWriter.WriteElementString("name", NadpisDokumentu)
            ' Line breaks are stored as the two characters backslash and n, so "A" & NewLine & "B"
            ' is saved as A\nB. Otevreni reverses this, so a backslash-n typed literally also
            ' comes back as a line break.
            XWriter.WriteElementString("description", DoplnkovyText.Replace(Environment.NewLine, "\n"))
            ' The Boolean is converted implicitly to "True" or "False", and Otevreni compares the
            ' text against "True".
            XWriter.WriteElementString("drawgraphic", CheckBox1.Checked)
            XWriter.WriteElementString("drawlines", CheckBox4.Checked)
            XWriter.WriteElementString("modulewidth", SirkaModulu.ToString)
            XWriter.WriteElementString("moduleheigh", VyskaModulu.ToString)
            XWriter.WriteElementString("blanksize", Mezera.ToString)
            XWriter.WriteElementString("rows", PocetRad.ToString)
            ' rowwidth comes straight from NumericUpDown6, since no field holds it.
            XWriter.WriteElementString("rowwidth", NumericUpDown6.Value.ToString)
            XWriter.WriteStartElement("fontname")
            ' Each font keeps only its size, name, bold and italic. The font dialogs hide effects,
            ' so nothing else can be chosen.
            XWriter.WriteAttributeString("size", FontNadpisu.Size)
            XWriter.WriteAttributeString("name", FontNadpisu.Name)
            XWriter.WriteAttributeString("bold", FontNadpisu.Bold)
            XWriter.WriteAttributeString("italic", FontNadpisu.Italic)
            XWriter.WriteEndElement()
            XWriter.WriteStartElement("fontdescription")
            XWriter.WriteAttributeString("size", FontDoplnkovyText.Size)
            XWriter.WriteAttributeString("name", FontDoplnkovyText.Name)
            XWriter.WriteAttributeString("bold", FontDoplnkovyText.Bold)
            XWriter.WriteAttributeString("italic", FontDoplnkovyText.Italic)
            XWriter.WriteEndElement()
            XWriter.WriteStartElement("fontmodule")
            XWriter.WriteAttributeString("size", FontDoModulu.Size)
            XWriter.WriteAttributeString("name", FontDoModulu.Name)
            XWriter.WriteAttributeString("bold", FontDoModulu.Bold)
            XWriter.WriteAttributeString("italic", FontDoModulu.Italic)
            XWriter.WriteEndElement()
            XWriter.WriteEndElement()

            ' Rows are written from 1 to PocetRad to match the 1-based storage, so index 0 of the
            ' arrays is never saved.
            For i = 1 To PocetRad
                XWriter.WriteStartElement("row") 'generate one row
                XWriter.WriteAttributeString("id", i)
                ' Otevreni restores PocetPristroju from this quantity element, while it fills
                ' Pristroje from the item elements it actually finds.
                XWriter.WriteElementString("quantity", PocetPristroju(i))
                For j = 1 To PocetPristroju(i)
                    XWriter.WriteStartElement("item") 'generate one module
                    XWriter.WriteAttributeString("id", Pristroje(i, j, 1).ToString)
                    XWriter.WriteAttributeString("poles", Pristroje(i, j, 2).ToString)
                    XWriter.WriteAttributeString("type", Pristroje(i, j, 3).ToString)
                    XWriter.WriteAttributeString("cable", Pristroje(i, j, 4).ToString)
                    XWriter.WriteAttributeString("name", Pristroje(i, j, 5).ToString)
                    XWriter.WriteAttributeString("pic", Pristroje(i, j, 6).ToString)
                    XWriter.WriteAttributeString("weight", Pristroje(i, j, 7).ToString)
                    XWriter.WriteEndElement()
                Next j
                XWriter.WriteEndElement()
            Next

            XWriter.WriteEndDocument()
            XWriter.Close()
            Zmeneno = False
        Catch ex As Exception
            MsgBox("Chyba při zápisu do souboru." & Environment.NewLine & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Any missing element or attribute throws, and the catch leaves whatever was read up to that
    ''' point in place but forgets the path, so Save asks where to write. VyplněniLV runs after
    ''' the Try, so the list is refilled even when loading fails.
    ''' </summary>
    Public Sub Otevreni()
        ' The name is taken from the path before loading, so the error message below can name the
        ' file.
        NazevSouboru = Path.GetFileNameWithoutExtension(CestaKSouboru)
        Try
            Dim Document As New XmlDocument
            Document.Load(CestaKSouboru)
            Dim nodeList As XmlNodeList
            Dim xNode As XmlNode
            Dim xModule As XmlNode

            ' Only the first config element is read; any later ones are ignored.
            nodeList = Document.SelectNodes("/board/config")
            xNode = nodeList(0)
            NadpisDokumentu = xNode.SelectSingleNode("name").InnerText
            TextBox5.Text = NadpisDokumentu
            DoplnkovyText = xNode.SelectSingleNode("description").InnerText.Replace("\n", Environment.NewLine)
            TextBox6.Text = DoplnkovyText
            ' Any text other than exactly "True" leaves the box unchecked.
            If xNode.SelectSingleNode("drawgraphic").InnerText = "True" Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If
            If xNode.SelectSingleNode("drawlines").InnerText = "True" Then
                CheckBox4.Checked = True
            Else
                CheckBox4.Checked = False
            End If
            ' The text is converted implicitly, and out-of-range values fall back to 45. A width
            ' of 5 or 300 becomes 45, while 10 and 250 are kept. The height test below uses <= 10,
            ' so a height of exactly 10 also becomes 45.
            SirkaModulu = xNode.SelectSingleNode("modulewidth").InnerText
            If SirkaModulu < 10 Then SirkaModulu = 45
            If SirkaModulu > 250 Then SirkaModulu = 45
            NumericUpDown7.Value = SirkaModulu
            VyskaModulu = xNode.SelectSingleNode("moduleheigh").InnerText
            If VyskaModulu <= 10 Then VyskaModulu = 45
            If VyskaModulu > 250 Then VyskaModulu = 45
            NumericUpDown8.Value = VyskaModulu
            Mezera = xNode.SelectSingleNode("blanksize").InnerText
            If Mezera < 10 Then Mezera = 45
            If Mezera > 1000 Then Mezera = 45
            NumericUpDown5.Value = Mezera
            ' The loop below reads this many row elements. If the file has fewer, the node list
            ' returns Nothing and the next access throws into the catch.
            PocetRad = CInt(xNode.SelectSingleNode("rows").InnerText)
            NumericUpDown1.Value = PocetRad
            NumericUpDown6.Value = CInt(xNode.SelectSingleNode("rowwidth").InnerText)
            ' The size attribute is converted implicitly to a number. Each New Font(font, style)
            ' replaces the style outright, so the third test is needed: with bold and italic both
            ' "True", the italic line alone would drop bold, and the combined line restores both.
            FontNadpisu = New Font(xNode.SelectSingleNode("fontname").Attributes("name").Value, xNode.SelectSingleNode("fontname").Attributes("size").Value)
            If xNode.SelectSingleNode("fontname").Attributes("bold").Value = "True" Then FontNadpisu = New Font(FontNadpisu, FontStyle.Bold)
            If xNode.SelectSingleNode("fontname").Attributes("italic").Value = "True" Then FontNadpisu = New Font(FontNadpisu, FontStyle.Italic)
            If xNode.SelectSingleNode("fontname").Attributes("italic").Value = "True" And xNode.SelectSingleNode("fontname").Attributes("bold").Value = "True" Then FontNadpisu = New Font(FontNadpisu, FontStyle.Bold Or FontStyle.Italic)
            FontDoplnkovyText = New Font(xNode.SelectSingleNode("fontdescription").Attributes("name").Value, xNode.SelectSingleNode("fontdescription").Attributes("size").Value)
            If xNode.SelectSingleNode("fontdescription").Attributes("bold").Value = "True" Then FontDoplnkovyText = New Font(FontDoplnkovyText, FontStyle.Bold)
            If xNode.SelectSingleNode("fontdescription").Attributes("italic").Value = "True" Then FontDoplnkovyText = New Font(FontDoplnkovyText, FontStyle.Italic)
            If xNode.SelectSingleNode("fontdescription").Attributes("italic").Value = "True" And xNode.SelectSingleNode("fontdescription").Attributes("bold").Value = "True" Then FontDoplnkovyText = New Font(FontDoplnkovyText, FontStyle.Bold Or FontStyle.Italic)
            FontDoModulu = New Font(xNode.SelectSingleNode("fontmodule").Attributes("name").Value, xNode.SelectSingleNode("fontmodule").Attributes("size").Value)
            If xNode.SelectSingleNode("fontmodule").Attributes("bold").Value = "True" Then FontDoModulu = New Font(FontDoModulu, FontStyle.Bold)
            If xNode.SelectSingleNode("fontmodule").Attributes("italic").Value = "True" Then FontDoModulu = New Font(FontDoModulu, FontStyle.Italic)
            If xNode.SelectSingleNode("fontmodule").Attributes("italic").Value = "True" And xNode.SelectSingleNode("fontmodule").Attributes("bold").Value = "True" Then FontDoModulu = New Font(FontDoModulu, FontStyle.Bold Or FontStyle.Italic)
            xNode = Nothing

            Dim xModuleCounter As Integer = 1

            ' Row elements are taken in document order, and the i-th one becomes row i + 1. Their
            ' id attributes are not read.
            For i As Integer = 0 To PocetRad - 1
                xModule = Document.SelectNodes("/board/row")(i)
                ' The count stored is the quantity element, not the number of item elements. Items
                ' fill positions 1, 2, 3 and so on in the order they appear.
                PocetPristroju(i + 1) = CInt(xModule.SelectSingleNode("quantity").InnerText)

                For Each xModuleItem As XmlNode In xModule.SelectNodes("item")
                    Pristroje(i + 1, xModuleCounter, 1) = xModuleItem.Attributes("id").Value
                    Pristroje(i + 1, xModuleCounter, 2) = xModuleItem.Attributes("poles").Value
                    Pristroje(i + 1, xModuleCounter, 3) = xModuleItem.Attributes("type").Value
                    Pristroje(i + 1, xModuleCounter, 4) = xModuleItem.Attributes("cable").Value
                    Pristroje(i + 1, xModuleCounter, 5) = xModuleItem.Attributes("name").Value
                    Pristroje(i + 1, xModuleCounter, 6) = xModuleItem.Attributes("pic").Value
                    Pristroje(i + 1, xModuleCounter, 7) = xModuleItem.Attributes("weight").Value
                    xModuleCounter = xModuleCounter + 1
                Next
                ' The position resets so the next row's items start again at 1.
                xModuleCounter = 1
                xModule = Nothing
            Next
        Catch ex As Exception
            ' Clearing the path makes Save ask for a location instead of overwriting the file that
            ' failed to load.
            CestaKSouboru = ""
            MsgBox("Chyba při otevírání souboru " & NazevSouboru & Environment.NewLine & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        VyplněniLV()
    End Sub

    ''' <summary>
    ''' A click alone marks the board changed, even if nothing is edited. Timer1 is enabled only
    ''' when CheckBox2 is checked.
    ''' </summary>
    Private Sub NumericUpDown5_Click(sender As Object, e As EventArgs) Handles NumericUpDown5.Click, TextBox5.Click, TextBox6.Click, NumericUpDown7.Click
        Zmeneno = True
        If CheckBox2.Checked = True Then
            Timer1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' This also fires when code assigns a different Value, for example in NovySoubor and Otevreni,
    ''' so Mezera always follows the control.
    ''' </summary>
    Private Sub NumericUpDown5_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown5.ValueChanged
        Mezera = NumericUpDown5.Value
        Zmeneno = True
    End Sub

    ''' <summary>
    ''' OProgramuToolStripMenuItem_Click turns TopMost off again before showing its modal dialog.
    ''' </summary>
    Private Sub Form2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' Restores column widths and checkbox states from My.Settings. It then builds the module
    ''' catalogue from modules_0.txt to modules_9.txt and the wire list from wires_0.txt to
    ''' wires_9.txt in the program's folder; missing files are skipped.
    ''' </summary>
    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListView1.Columns(0).Width = My.Settings.wdt1
        ListView1.Columns(1).Width = My.Settings.wdt2
        ListView1.Columns(2).Width = My.Settings.wdt3
        ListView1.Columns(3).Width = My.Settings.wdt4
        ListView1.Columns(4).Width = My.Settings.wdt5
        ListView1.Columns(5).Width = My.Settings.wdt6
        CheckBox1.Checked = My.Settings.ShowImgs
        CheckBox2.Checked = My.Settings.realtimedraw
        CheckBox3.Checked = My.Settings.AdvancedSearch
        CheckBox4.Checked = My.Settings.ShowHelpLine
        CheckBox5.Checked = My.Settings.StartMaximized
        CheckBox6.Checked = My.Settings.SkrytPriMinimalizaci
        CheckBox7.Checked = My.Settings.Vyhlazovani
        ComboBox1.Text = My.Settings.nepruhlednost
        NazevSouboru = "Bez názvu"
        ' Mono raises Click only on the inner arrows and text box of a NumericUpDown: pass it on.
        For Each Pole As NumericUpDown In {NumericUpDown5, NumericUpDown7, NumericUpDown8}
            For Each Cast As Control In Pole.Controls
                AddHandler Cast.Click, Sub(s, a) InvokeOnClick(Pole, a)
            Next
        Next

        ' The modules files are read in two passes. The first counts lines with two to four
        ' semicolon-separated fields so the arrays can be sized exactly. For example, "ABC;2" and
        ' "ABC;2;x;1" qualify, while a line with one or five fields is skipped. If no line
        ' qualifies, ReDim to -1 gives empty arrays, so Typ.Length is 0.
        Dim Pocet As Integer
        Dim radek As String
        Dim Xreading As StreamReader
        Pocet = 0
        For i As Integer = 0 To 9
            If File.Exists(My.Application.Info.DirectoryPath & "\modules_" & i.ToString & ".txt") Then
                Try
                    Xreading = New StreamReader(My.Application.Info.DirectoryPath & "\modules_" & i.ToString & ".txt")
                    Do While Xreading.EndOfStream = False
                        radek = Xreading.ReadLine
                        Dim hodnoty() As String
                        hodnoty = radek.Split(";")
                        If hodnoty.Length >= 2 And hodnoty.Length <= 4 Then Pocet = Pocet + 1
                    Loop
                    Xreading.Close()
                Catch ex As Exception
                    MsgBox("Chyba při otevírání souboru modules_" & Environment.NewLine & ex.Message, MsgBoxStyle.Exclamation)
                End Try
            End If
        Next
        ReDim Typ(Pocet - 1)
        ReDim PocetModulu(Pocet - 1)
        ReDim ObrazekModulu(Pocet - 1)
        ReDim HmotnostModulu(Pocet - 1)

        Pocet = 0
        For i As Integer = 0 To 9
            If File.Exists(My.Application.Info.DirectoryPath & "\modules_" & i.ToString & ".txt") Then
                Try
                    Xreading = New StreamReader(My.Application.Info.DirectoryPath & "\modules_" & i.ToString & ".txt")
                    Do While Xreading.EndOfStream = False
                        ' The second pass upper-cases the whole line, so types and picture names
                        ' are stored in capitals. It must apply the same two-to-four field rule as
                        ' the first pass, or Pocet would run past the arrays that pass sized.
                        radek = Xreading.ReadLine.ToUpper
                        Dim hodnoty() As String
                        hodnoty = radek.Split(";")

                        Select Case hodnoty.Length
                            Case 2
                                Typ(Pocet) = hodnoty(0)
                                ' A two-field line leaves ObrazekModulu and HmotnostModulu at
                                ' their array defaults.
                                PocetModulu(Pocet) = hodnoty(1)
                                Pocet = Pocet + 1
                            Case 3
                                Typ(Pocet) = hodnoty(0)
                                PocetModulu(Pocet) = hodnoty(1)
                                ObrazekModulu(Pocet) = hodnoty(2)
                                Pocet = Pocet + 1
                            Case 4
                                Typ(Pocet) = hodnoty(0)
                                PocetModulu(Pocet) = hodnoty(1)
                                ObrazekModulu(Pocet) = hodnoty(2)
                                ' An empty fourth field counts as weight 0.
                                If hodnoty(3) = "" Then
                                    HmotnostModulu(Pocet) = 0
                                Else
                                    HmotnostModulu(Pocet) = hodnoty(3)

                                End If
                                Pocet = Pocet + 1
                        End Select

                    Loop
                    Xreading.Close()
                Catch ex As Exception
                    MsgBox("Chyba při otevírání souboru modeules_" & Environment.NewLine & ex.Message, MsgBoxStyle.Exclamation)
                End Try
            End If
        Next

        ' Each line of every wires file becomes a ComboBox2 item without parsing. Kabely then
        ' copies the items in the same order, and with no files it is ReDim'd to -1, which leaves
        ' it empty.
        Pocet = 0
        For i As Integer = 0 To 9
            If File.Exists(My.Application.Info.DirectoryPath & "\wires_" & i.ToString & ".txt") Then
                Try
                    Xreading = New StreamReader(My.Application.Info.DirectoryPath & "\wires_" & i.ToString & ".txt")
                    Do While Xreading.EndOfStream = False
                        ComboBox2.Items.Add(Xreading.ReadLine)
                    Loop
                    Xreading.Close()
                Catch ex As Exception
                    MsgBox("Chyba při otevírání souboru wires_" & Environment.NewLine & ex.Message, MsgBoxStyle.Exclamation)
                End Try
            End If
        Next

        ReDim Kabely(ComboBox2.Items.Count - 1)
        For i As Integer = 0 To ComboBox2.Items.Count - 1
            Kabely(i) = ComboBox2.Items(i)
        Next
        HideOknoToolStripMenuItem1.Image = Form1.ImageList1.Images(0)
        PřekreslitToolStripMenuItem.Image = Form1.ImageList1.Images(3)
        NápovědaToolStripMenuItem.Image = Form1.ImageList1.Images(4)
        ComboBox3.BackColor = Color.AliceBlue

        NumericUpDown9.Value = 0
    End Sub

    ''' <summary>
    ''' Without a path, Save behaves like Save As; otherwise it overwrites the file in place.
    ''' </summary>
    Private Sub UložitToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles UložitToolStripMenuItem1.Click
        If CestaKSouboru = "" Then
            UlozitJako()
        Else
            UlozeniXML()
        End If
    End Sub

    ''' <summary>
    ''' UlozeniOkna runs before the prompt, whatever the answer. Cancel, or a failed save, keeps the
    ''' program running.
    ''' </summary>
    Private Sub KonecToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KonecToolStripMenuItem.Click
        UlozeniOkna()
        If Zmeneno = True Then
            Dim Volba As MsgBoxResult
            Volba = MsgBox("Chcete uložit změny provedené v dokumentu?", MsgBoxStyle.YesNoCancel)
            Select Case Volba
                Case MsgBoxResult.Yes
                    If CestaKSouboru <> "" Then
                        UlozeniXML()
                        ' After a successful save, End stops the process at once, without the
                        ' normal form-closing sequence that Application.Exit goes through.
                        If Zmeneno Then Exit Sub
                        End
                    Else
                        SaveFileDialog1.Filter = "Soubor DBMX|*.dbmx"
                        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                            CestaKSouboru = SaveFileDialog1.FileName
                            UlozeniXML()
                            If Zmeneno Then Exit Sub
                            End
                        End If
                    End If
                Case MsgBoxResult.No
                    Application.Exit()
            End Select
        Else
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' ShowEffects is off because only name, size, bold and italic are saved. The chosen font
    ''' replaces FontDoModulu and the board is redrawn.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim FontLib As New FontDialog
        FontLib.Font = FontDoModulu
        FontLib.ShowEffects = False
        If FontLib.ShowDialog = Windows.Forms.DialogResult.OK Then
            FontDoModulu = FontLib.Font
            Vykresleni()
        End If
    End Sub

    ''' <summary>
    ''' TopMost is dropped so the modal Form3 is not hidden behind this window. Aktualizace runs on
    ''' the UI thread, so the dialog opens only after the download returns or fails.
    ''' </summary>
    Private Sub OProgramuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OProgramuToolStripMenuItem.Click
        Me.TopMost = False
        Aktualizace()
        Form3.ShowDialog()
    End Sub

    ''' <summary>
    ''' The list is rebuilt from Typ on every drop-down. With CheckBox3 checked and some text typed,
    ''' the text is a VB Like pattern, so "C*16" matches "C16" and "CB16". Otherwise it is a
    ''' substring test, so empty text lists every type.
    ''' </summary>
    Private Sub ComboBox3_DropDown(sender As Object, e As EventArgs) Handles ComboBox3.DropDown
        ComboBox3.Items.Clear()
        For i As Integer = 0 To Typ.Length - 1
            If CheckBox3.Checked = True And ComboBox3.Text.Length <> 0 Then
                If Typ(i).ToUpper Like ComboBox3.Text.ToUpper Then ComboBox3.Items.Add(Typ(i))
            Else
                If Typ(i).ToUpper.Contains(ComboBox3.Text.ToUpper) Then ComboBox3.Items.Add(Typ(i))
            End If

        Next
    End Sub

    ''' <summary>
    ''' The search runs only from three characters on. "C1" clears the graphic and re-enables the
    ''' inputs, while "C16" calls NajdutiModulu.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        If ComboBox3.Text.Length > 2 Then
            NajdutiModulu()
        Else
            NumericUpDown9.Value = 0
            GrafikaModulu = ""
            Label8.Text = "Grafika: N/A"
            NumericUpDown3.Enabled = True
            NumericUpDown9.Enabled = True
        End If

        If ComboBox3.Text = "" Then
            ComboBox3.BackColor = Color.AliceBlue
            NumericUpDown9.Value = 0
        Else
            ComboBox3.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' This runs while typing and follows the same three-character rule as SelectedIndexChanged,
    ''' but it sets the colour first.
    ''' </summary>
    Private Sub ComboBox3_TextUpdate(sender As Object, e As EventArgs) Handles ComboBox3.TextUpdate
        If ComboBox3.Text = "" Then
            ComboBox3.BackColor = Color.AliceBlue
            NumericUpDown9.Value = 0
        Else
            ComboBox3.BackColor = Color.White
        End If
        If ComboBox3.Text.Length > 2 Then
            NajdutiModulu()
        Else
            GrafikaModulu = ""
            Label8.Text = "Grafika: N/A"
            NumericUpDown3.Enabled = True
            NumericUpDown9.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The dialog starts with the current name and adds .dbmx when the user omits it. The name,
    ''' title and Save item are updated even when UlozeniXML reports an error.
    ''' </summary>
    Private Sub UlozitJako()
        SaveFileDialog1.FileName = NazevSouboru
        SaveFileDialog1.Filter = "Soubor DBMX|*.dbmx"
        SaveFileDialog1.DefaultExt = "dbmx"
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            CestaKSouboru = SaveFileDialog1.FileName
            UlozeniXML()
            NazevSouboru = Path.GetFileNameWithoutExtension(CestaKSouboru)
            Form1.Text = NazevSouboru & " - DBMaker"
            UložitToolStripMenuItem1.Enabled = True
        End If
    End Sub

    Private Sub UložitJakoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UložitJakoToolStripMenuItem.Click
        UlozitJako()
    End Sub

    Private Sub HideOknoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles HideOknoToolStripMenuItem1.Click
        Me.Visible = False
    End Sub

    Private Sub PřekreslitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PřekreslitToolStripMenuItem.Click
        Vykresleni()
    End Sub

    ''' <summary>
    ''' The text boxes are not bound to the fields, so title and description edits reach the board
    ''' only through these two buttons.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click, Button13.Click
        NadpisDokumentu = TextBox5.Text
        DoplnkovyText = TextBox6.Text
        Zmeneno = True
        Vykresleni()
    End Sub

    ''' <summary>
    ''' This keeps SirkaModulu in step with the control, including when code assigns a different
    ''' Value.
    ''' </summary>
    Private Sub NumericUpDown7_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown7.ValueChanged
        SirkaModulu = NumericUpDown7.Value
        Zmeneno = True
    End Sub

    ''' <summary>
    ''' The sender picks the font: Button4 edits the title font and Button5 the description font.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click, Button5.Click
        Dim FontLib As New FontDialog
        FontLib.Font = If(sender Is Button4, FontNadpisu, FontDoplnkovyText)
        FontLib.ShowEffects = False
        If FontLib.ShowDialog = Windows.Forms.DialogResult.OK Then
            If sender Is Button4 Then FontNadpisu = FontLib.Font Else FontDoplnkovyText = FontLib.Font
            Zmeneno = True
            Vykresleni()
        End If
    End Sub

    ''' <summary>
    ''' Asks the address in My.Settings.AdresaAktualizace for the newest version number until a
    ''' check has answered; the About window shows textAktualizace.
    ''' </summary>
    Private Sub Aktualizace()
        ' The flag is set only after a successful check, so a failed check is tried again the next
        ' time the About window opens. The trimmed reply must parse as a Version such as 1.2.3.
        ' Versions compare part by part, so 1.10 is newer than 1.9.
        If aktualizaceProbehla Then Exit Sub
        Try
            Dim NovaVerze As New Version(New Net.WebClient().DownloadString(My.Settings.AdresaAktualizace).Trim)
            If NovaVerze > My.Application.Info.Version Then
                textAktualizace = "Je k dispozici nová verze programu: " & NovaVerze.ToString
                JeKDispoziciNovaVerzeProgramuToolStripMenuItem.Visible = True
            Else
                textAktualizace = "Používáte nejnovější verzi programu."
            End If
            aktualizaceProbehla = True
        Catch ex As Exception
            textAktualizace = "Nepodařilo se zjistit, zda je k dispozici nová verze programu."
        End Try
    End Sub

End Class
