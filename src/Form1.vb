''' <summary>
''' Main window that keeps a white drawing surface as a bitmap shown in PictureBox1, and reports a
''' scale equal to the width of PictureBox5 divided by the width of PictureBox1. The zoom buttons,
''' Ctrl plus wheel, the reset button and the fit button all resize only PictureBox5, then call
''' VypocetVelikosti to refresh the size and scale labels. Form2 is a companion window. This form
''' shows it at load, toggles it on right click or through the PictureBox2 button, and hides and
''' restores it along with minimising. It also reads Form2's check boxes for antialiasing and for
''' hide-on-minimise. The side panel Panel2 widens on hover and collapses to a strip when the
''' pointer later reaches the drawing area.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' grp draws into TBitmap; InicializaceTabule replaces both together, so a Graphics held from
    ''' before that call still targets the discarded bitmap.
    ''' </summary>
    Public grp As Graphics
    Public TBitmap As Bitmap
    Private Sensitivity As Integer = 20
    ''' <summary>
    ''' Scale factor set only in VypocetVelikosti; a value of 1.2 is shown as 120%.
    ''' </summary>
    Public Zvetseni As Single
    ''' <summary>
    ''' Set True the first time the pointer leaves Panel2 and never cleared in this class, so until
    ''' then entering the drawing area leaves the panel wide.
    ''' </summary>
    Private ZmensovatPanel As Boolean
    ''' <summary>
    ''' Set by Form1_Resize when minimising hid Form2; the next restore or maximise reads it and
    ''' clears it.
    ''' </summary>
    Public SkrytOknoPriMinimalizaci As Boolean
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Const CS_NOCLOSE As Integer = &H200
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or CS_NOCLOSE     'How to disable form close button
            Return cp
        End Get
    End Property

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        
    End Sub

    ''' <summary>
    ''' A click on a child control does not raise the form's own MouseClick, so the same right-click
    ''' toggle of Form2 is also handled for PictureBox1, Panel1 and PictureBox5.
    ''' </summary>
    Private Sub Form1_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Form2.Visible = Not Form2.Visible
        End If
    End Sub

    Private Sub PictureBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Form2.Visible = Not Form2.Visible
        End If
    End Sub

    Private Sub Panel1_MouseClick(sender As Object, e As MouseEventArgs) Handles Panel1.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Form2.Visible = Not Form2.Visible
        End If
    End Sub

    Private Sub PictureBox5_MouseClick(sender As Object, e As MouseEventArgs) Handles PictureBox5.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Form2.Visible = Not Form2.Visible
        End If
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If My.Settings.StartMaximized Then
            Me.WindowState = FormWindowState.Maximized
        Else : Me.WindowState = FormWindowState.Normal
        End If

        ' Both boxes start at 1x1, so the bitmap created next is one pixel and the first scale
        ' reads 100%.
        PictureBox1.Width = 1
        PictureBox1.Height = 1

        PictureBox5.Width = 1
        PictureBox5.Height = 1

        InicializaceTabule()


        ' ImageList1 stores each button's normal image next to its hover image (0/1, 5/6, 7/8,
        ' 9/10, 11/12); these are the normal ones, which the MouseEnter and MouseLeave handlers
        ' swap.
        PictureBox2.Image = ImageList1.Images.Item(0)
        PictureBox3.Image = ImageList1.Images.Item(5)
        PictureBox4.Image = ImageList1.Images.Item(7)
        PictureBox6.Image = ImageList1.Images.Item(9)
        PictureBox7.Image = ImageList1.Images.Item(11)

        VypocetVelikosti()
        Form2.Show()
        Form2.Focus()

        If My.Application.CommandLineArgs.Count > 0 Then

            'otevru predany soubor
            ' Command returns the whole argument string, so a
            ' path containing spaces stays whole once its quotes are removed.
            Form2.CestaKSouboru = Microsoft.VisualBasic.Command.Replace("""", "")
            Form2.Otevreni()
            Form2.Vykresleni()
            Form2.UložitToolStripMenuItem1.Enabled = True
            Me.Text = Form2.NazevSouboru & " - DBMaker"
        End If

    End Sub

    ''' <summary>
    ''' Replaces the surface with a blank white bitmap the size of PictureBox1, so anything drawn
    ''' into the old one is lost; call it again after PictureBox1 is resized. The smoothing mode is
    ''' read from Form2 only here, so changing that check box takes effect at the next call.
    ''' Invalidate raises PictureBox1_Paint, which copies TBitmap at 0,0.
    ''' </summary>
    Public Sub InicializaceTabule()
        TBitmap = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        grp = Graphics.FromImage(TBitmap)
        grp.Clear(Color.White)

        If Form2.CheckBox7.Checked Then 'antialiasing content
            grp.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Else : grp.SmoothingMode = Drawing2D.SmoothingMode.None
        End If

        PictureBox1.Invalidate()
    End Sub

    ''' <summary>
    ''' Needs TBitmap to be set, which Form1_Load does before the form is first shown.
    ''' </summary>
    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs) Handles PictureBox1.Paint
        e.Graphics.DrawImage(TBitmap, 0, 0)
    End Sub


    Private Sub PictureBox1_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox1.MouseEnter
        If ZmensovatPanel Then Panel2.Width = 8
    End Sub

    Private Sub Panel1_MouseEnter(sender As Object, e As EventArgs) Handles Panel1.MouseEnter
        If ZmensovatPanel Then Panel2.Width = 8
    End Sub

    ''' <summary>
    ''' The labels are refreshed before the panel widens, so they are current when it opens.
    ''' </summary>
    Private Sub Panel2_MouseEnter(sender As Object, e As EventArgs) Handles Panel2.MouseEnter
        Me.VypocetVelikosti()
        Panel2.Width = 285

    End Sub

    ''' <summary>
    ''' With PictureBox1 at 500x400 and PictureBox5 600 wide, this shows "Velikost: 500x400",
    ''' Zvetseni becomes 1.2 and the label reads 120%; the division yields a Double that is narrowed
    ''' to Single.
    ''' </summary>
    Public Sub VypocetVelikosti()
        Label1.Text = "Velikost: " & PictureBox1.Width.ToString & "x" & PictureBox1.Height.ToString
        Me.Zvetseni = (PictureBox5.Width / PictureBox1.Width)
        Label2.Text = "Měřítko: " & Math.Round(Me.Zvetseni * 100, 0).ToString & "%"
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
       
        Form2.Visible = Not Form2.Visible

        ' Putting Form2 on top only when it becomes visible keeps it above this window once shown.
        If Form2.Visible Then Form2.TopMost = True

    End Sub


    ''' <summary>
    ''' Hovering this button also opens Panel2 and refreshes the labels, as entering Panel2 does.
    ''' </summary>
    Private Sub PictureBox2_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox2.MouseEnter
        VypocetVelikosti()
        Panel2.Width = 285
        PictureBox2.Image = ImageList1.Images.Item(1)
    End Sub

    Private Sub PictureBox2_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.Image = ImageList1.Images.Item(0)
    End Sub


    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click
        ' Each step multiplies by 1.2 and rounds back to an Integer size, so 100 becomes 120. The
        ' 4x limit is checked before the step, so the result can pass it: with a canvas 100 wide,
        ' a box of 390 becomes 468.
        If PictureBox5.Height < (PictureBox1.Height * 4) And PictureBox5.Width < (PictureBox1.Width * 4) Then
            PictureBox5.Width = PictureBox5.Width * 1.2
            PictureBox5.Height = PictureBox5.Height * 1.2
        End If

        VypocetVelikosti()
    End Sub

    Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click
        ' Shrinking divides by 1.2 and stops once either side is 60 or less; for example, 61
        ' becomes 51 and no further step follows.
        If PictureBox5.Width > 60 And PictureBox5.Height > 60 Then
            PictureBox5.Width = PictureBox5.Width / 1.2
            PictureBox5.Height = PictureBox5.Height / 1.2
        End If

        VypocetVelikosti()
    End Sub

    Private Sub PictureBox3_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox3.MouseEnter
        PictureBox3.Image = ImageList1.Images.Item(6)
    End Sub

    Private Sub PictureBox4_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox4.MouseEnter
        PictureBox4.Image = ImageList1.Images.Item(8)
    End Sub

    Private Sub PictureBox3_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox3.MouseLeave
        PictureBox3.Image = ImageList1.Images.Item(5)
    End Sub

    Private Sub PictureBox4_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox4.MouseLeave
        PictureBox4.Image = ImageList1.Images.Item(7)
    End Sub

    Private Sub PictureBox6_Click(sender As Object, e As EventArgs) Handles PictureBox6.Click
        ' Matching the canvas size sets the scale back to exactly 100%.
        PictureBox5.Width = PictureBox1.Width
        PictureBox5.Height = PictureBox1.Height

        VypocetVelikosti()
    End Sub

    Private Sub PictureBox6_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox6.MouseEnter
        PictureBox6.Image = ImageList1.Images.Item(10)
    End Sub

    Private Sub PictureBox6_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox6.MouseLeave
        PictureBox6.Image = ImageList1.Images.Item(9)
    End Sub

    Private Sub PictureBox5_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox5.MouseEnter
        If ZmensovatPanel Then Panel2.Width = 8
    End Sub

    ''' <summary>
    ''' Raised for wheel turns over Panel1 or the form. Without Ctrl, or with either side at 20 or
    ''' less, nothing is resized, but the labels are still refreshed.
    ''' </summary>
    Private Sub Panel1_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseWheel, Me.MouseWheel
        If My.Computer.Keyboard.CtrlKeyDown And PictureBox5.Width > 20 And PictureBox5.Height > 20 Then
            ' With AutoScroll off, Panel1 does not scroll while Ctrl is held; Timer1 polls the key
            ' and switches scrolling back on after it is released.
            Panel1.AutoScroll = False
            Timer1.Enabled = True
            If e.Delta > 0 Then 'zvetsit
                If PictureBox5.Height < (PictureBox1.Height * 4) And PictureBox5.Width < (PictureBox1.Width * 4) Then
                    PictureBox5.Width = PictureBox5.Width * 1.2
                    PictureBox5.Height = PictureBox5.Height * 1.2
                End If
            Else 'zmenit
                If PictureBox5.Width > 60 And PictureBox5.Height > 60 Then
                    PictureBox5.Width = PictureBox5.Width / 1.2
                    PictureBox5.Height = PictureBox5.Height / 1.2
                End If

            End If
        End If
        VypocetVelikosti()
    End Sub

    Private Sub Panel2_MouseLeave(sender As Object, e As EventArgs) Handles Panel2.MouseLeave
        ZmensovatPanel = True
    End Sub

    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup

    End Sub

    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Form2.CheckBox6.Checked Then
            Dim myform As Form = DirectCast(sender, Form)
            If myform.WindowState = FormWindowState.Minimized And Form2.Visible Then
                ' Whether the settings window was visible is remembered here, so restoring the
                ' main window only shows it again if it was visible before. Mono raises Resize
                ' more than once while minimised: only the first, with it still visible, counts.
                Me.SkrytOknoPriMinimalizaci = Form2.Visible
                Form2.Visible = False
            End If

            ' While the option is on, Form2 gets focus on every restore or maximise, even when it
            ' was not hidden.
            If myform.WindowState = FormWindowState.Normal Or myform.WindowState = FormWindowState.Maximized Then
                If Me.SkrytOknoPriMinimalizaci Then
                    Form2.Visible = True
                    Me.SkrytOknoPriMinimalizaci = False
                End If
                Form2.Focus()
            End If
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The timer keeps ticking as long as Ctrl is held, checking again each time.
        If My.Computer.Keyboard.CtrlKeyDown = False Then
            Panel1.AutoScroll = True
            Timer1.Enabled = False
        End If
    End Sub


    Private Sub PictureBox7_Click(sender As Object, e As EventArgs) Handles PictureBox7.Click

        ' The fit runs only when the canvas is wider or taller than 200 pixels.
        If PictureBox1.Width > 200 Or PictureBox1.Height > 200 Then

            ' The smaller panel-to-canvas ratio limits the fit, and the box then fills 98% of that
            ' panel side. A Panel1 of 800x600 with a 400x400 canvas gives 2 against 1.5, so height
            ' limits and a 400x400 box becomes 588x588. Width is scaled first because it uses the
            ' old height.
            If Panel1.Width / PictureBox1.Width > Panel1.Height / PictureBox1.Height Then
                PictureBox5.Width = PictureBox5.Width * (Panel1.Height * 0.98 / PictureBox5.Height)
                PictureBox5.Height = Panel1.Height * 0.98
            Else
                PictureBox5.Height = PictureBox5.Height * (Panel1.Width * 0.98 / PictureBox5.Width)
                PictureBox5.Width = Panel1.Width * 0.98
            End If

            VypocetVelikosti()
        End If

    End Sub

    Private Sub PictureBox7_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox7.MouseEnter
        PictureBox7.Image = ImageList1.Images.Item(12)
    End Sub

    Private Sub PictureBox7_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox7.MouseLeave
        PictureBox7.Image = ImageList1.Images.Item(11)
    End Sub

End Class
