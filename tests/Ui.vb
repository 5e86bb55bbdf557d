Imports System.Collections.ObjectModel
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests' UI work on one thread with a message loop, starts the program as its start
''' command does (Form1, which shows Form2), and answers the modal windows that a click opens.
''' </summary>
Friend Module Ui
    Private Posel As Control
    Private ReadOnly Odpovedi As New Queue(Of Action(Of Form))
    Private ReadOnly Zodpovezene As New List(Of Form)
    Private Necekane As String
    Private Otevreno As Date
    Public TitulekPoStartu As String
    Public ReadOnly Slozka As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath, "dbmaker-testy")).FullName

    Function HlavniOkno() As Form1
        Return My.MyProject.Forms.Form1
    End Function

    Function OknoNastaveni() As Form2
        Return My.MyProject.Forms.Form2
    End Function

    ''' <summary>Runs Akce on the UI thread, once the program has started there.</summary>
    Sub Spustit(Akce As Action)
        If Posel Is Nothing Then
            Dim Pripraven As New ManualResetEvent(False)
            Dim Vlakno As New Thread(Sub()
                                         Posel = New Control()
                                         Posel.CreateControl()
                                         Dim Casovac As New Windows.Forms.Timer With {.Interval = 50}
                                         AddHandler Casovac.Tick, AddressOf Odpovedet
                                         Casovac.Start()
                                         Pripraven.Set()
                                         Application.Run()
                                     End Sub)
            Vlakno.SetApartmentState(ApartmentState.STA)
            Vlakno.IsBackground = True
            Vlakno.Start()
            Pripraven.WaitOne()
            Spustit(Sub()
                        ' The program, not the test host, is what started: its folder and no arguments.
                        Nastavit(My.MyProject.Application, "m_AssemblyInfo", New ApplicationServices.AssemblyInfo(GetType(Form1).Assembly), GetType(ApplicationServices.ApplicationBase))
                        Nastavit(My.MyProject.Application, "InternalCommandLine", New ReadOnlyCollection(Of String)(New List(Of String)), GetType(ApplicationServices.ConsoleApplicationBase))
                        My.MySettings.Default.Reset()
                        HlavniOkno.Show()
                        TitulekPoStartu = HlavniOkno.Text
                    End Sub)
        End If
        Dim Chyba As Exception = Nothing
        Posel.Invoke(Sub()
                         Try
                             Necekane = Nothing
                             Akce()
                             If Necekane IsNot Nothing Then Throw New Exception("Neočekávané okno: " & Necekane)
                         Catch ex As Exception
                             Chyba = ex
                         End Try
                     End Sub)
        If Chyba IsNot Nothing Then ExceptionDispatchInfo.Capture(Chyba).Throw()
    End Sub

    ''' <summary>Clicks Prvek, answering the modal windows it opens in turn with Odpoved.</summary>
    Sub Klik(Prvek As Object, ParamArray Odpoved() As Action(Of Form))
        For Each o In Odpoved
            Odpovedi.Enqueue(o)
        Next
        ' A user first opens the tab that holds the control.
        Dim Rodic As Control = TryCast(Prvek, Control)
        Do While Rodic IsNot Nothing
            If TypeOf Rodic Is TabPage Then CType(Rodic.Parent, TabControl).SelectedTab = Rodic
            Rodic = Rodic.Parent
        Loop
        Prvek.PerformClick()
        Odpovedi.Clear()
        Zodpovezene.Clear()
    End Sub

    Private Sub Odpovedet(sender As Object, e As EventArgs)
        ' The newest window first: a file dialog's overwrite question stands above the dialog.
        For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse
            If f.Visible AndAlso f.Modal Then
                If Not Zodpovezene.Contains(f) AndAlso Odpovedi.Count > 0 Then
                    Zodpovezene.Add(f)
                    ' Posted, so that a window the answer opens gets its own answer.
                    Posel.BeginInvoke(Odpovedi.Dequeue(), f)
                ElseIf Not Zodpovezene.Contains(f) OrElse Odpovedi.Count = 0 And Now > Otevreno.AddSeconds(3) Then
                    ' A window no answer was meant for, or one left open: close it and fail.
                    Necekane = f.Text & " " & Zprava(f)
                    f.Close()
                End If
                Exit Sub
            End If
        Next
        Otevreno = Now
    End Sub

    ''' <summary>Lets timers and other messages run until Podminka holds, for at most 5 s.</summary>
    Function Pockat(Podminka As Func(Of Boolean)) As Boolean
        Dim Konec As Date = Now.AddSeconds(5)
        Do Until Podminka() OrElse Now > Konec
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return Podminka()
    End Function

    ''' <summary>Gives the X server a user's mouse and keys.</summary>
    Sub Xdotool(Argumenty As String)
        Process.Start(New ProcessStartInfo("xdotool", Argumenty) With {.UseShellExecute = False}).WaitForExit()
    End Sub

    ''' <summary>An answer that clicks the button captioned Popisek.</summary>
    Function Tlacitko(Popisek As String, Optional Pred As Action(Of Form) = Nothing) As Action(Of Form)
        Return Sub(f)
                   If Pred IsNot Nothing Then Pred(f)
                   Najit(Of Button)(f, Function(b) b.Text.Replace("&", "") = Popisek).PerformClick()
               End Sub
    End Function

    ''' <summary>An answer to a file dialog: types the path and confirms it.</summary>
    Function Soubor(Cesta As String) As Action(Of Form)
        Return Sub(f)
                   Najit(Of ComboBox)(f, Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Cesta
                   Najit(Of Button)(f, Function(b) b.Text = "Save" Or b.Text = "Open").PerformClick()
               End Sub
    End Function

    Function Zprava(f As Form) As String
        Dim Pole As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(Pole Is Nothing, "", Pole.GetValue(f))
    End Function

    Function Najit(Of T As Control)(Rodic As Control, Podminka As Func(Of T, Boolean)) As T
        For Each c As Control In Rodic.Controls
            If TypeOf c Is T AndAlso Podminka(c) Then Return c
            Dim Vnoreny As T = Najit(Of T)(c, Podminka)
            If Vnoreny IsNot Nothing Then Return Vnoreny
        Next
        Return Nothing
    End Function

    ''' <summary>Raises an event as Windows Forms does, through its protected On... method.</summary>
    Sub Vyvolat(Prvek As Object, Metoda As String, Optional Argument As EventArgs = Nothing)
        Prvek.GetType.GetMethod(Metoda, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {If(Argument, EventArgs.Empty).GetType}, Nothing).Invoke(Prvek, {If(Argument, EventArgs.Empty)})
    End Sub

    ''' <summary>Types Text into a combo box as a user does.</summary>
    Sub Napsat(Pole As ComboBox, Text As String)
        Pole.Text = Text
        Vyvolat(Pole, "OnTextUpdate")
    End Sub

    Function Hodnota(Objekt As Object, Nazev As String) As Object
        Return Objekt.GetType.GetField(Nazev, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Objekt)
    End Function

    Sub Nastavit(Objekt As Object, Nazev As String, Hodnota As Object, Optional Typ As Type = Nothing)
        Typ = If(Typ, Objekt.GetType)
        Dim Vlastnost As PropertyInfo = Typ.GetProperty(Nazev, BindingFlags.NonPublic Or BindingFlags.Instance)
        If Vlastnost IsNot Nothing Then Vlastnost.SetValue(Objekt, Hodnota) Else Typ.GetField(Nazev, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Objekt, Hodnota)
    End Sub

    ''' <summary>Starts a new board with Nový, dropping any changes.</summary>
    Sub NovaDeska()
        Klik(OknoNastaveni.NovýToolStripMenuItem, Tlacitko("No"))
        ' A row width once set and then reset to 0 by Nový leaves the row full: widen it as a user would.
        If Not OknoNastaveni.Button1.Enabled Then OknoNastaveni.NumericUpDown6.Value = 64
    End Sub

    ''' <summary>Adds a device to the row being edited, as a user types and clicks Přidat.</summary>
    Sub Pridat(Typ As String, Popis As String, Optional Polu As Decimal = 1)
        With OknoNastaveni()
            Napsat(.ComboBox3, Typ)
            If .NumericUpDown3.Enabled Then .NumericUpDown3.Value = Polu
            .TextBox3.Text = Popis
            Klik(.Button1)
        End With
    End Sub
End Module
