Public Class Form1


    'STAVY, KTERÉ BUNKA HERNÍHO POLE MŮŽE NABÝVAT
    Enum obsazeni
        volno           'bunka je prázdná
        zed             'na tuhle bunku nelze vstoupit
        bod             'bunka obsahuje bod
        hrac            'bunka je okupována hráčem
        protihracBod    'bunka je okupována právě jedním protivníkem, který na bunce zanechal bod
        protihracVolno  'bunka je okupována protivníkem, bod neexistuje nebo byl hráčem snězen
    End Enum

    'SMĚRY POHYBU HRÁČE
    Enum smerHrace
        ''' <summary>
        ''' Declaration order fixes the values 0 to 3, which are used directly as ImageList indices.
        ''' </summary>
        nahoru
        dolu
        vpravo
        vlevo
    End Enum

    'VLASTNÍ DVOURODÝ DATOVÝ TYP, PRO SNADNĚJŠÍ PRÁCI S POZICEMI
    'OBSAHUJE SOUŘADNICE X A Y
    Structure XY
        Public X, Y As Integer
    End Structure

    Dim g As Graphics                                       'GRAFIKA, NA KTEROU BUDEME HERNÍ PLOCHU KRESLIT
    Dim level, score As Integer                             'Hráčovo skóre, hráč ve hře postupuje na vyšší levely
    ''' <summary>
    ''' Only indices 0 to 16 are used, a 17 × 17 grid that matches the 595-pixel bitmap (17 × 35).
    ''' Rows and columns 0 and 16 are border walls, so a step from any interior cell stays inside
    ''' the array.
    ''' </summary>
    Dim pole(17, 17) As obsazeni                            'DVOUROZMĚRNÉ POLE, KTERÉ SLOUŽÍ PRO IDENTIFIKACI OBSAZENOSTI HERNÍ PLOCHY 18x18 BUNĚK
    Dim r As New Random                                     'OBJEKT ZAJIŠŤUJÍCÍ GENERACI NÁHODNÝCH ČÍSEL
    Dim hrac As XY                                          'BUŇKA, KTERÁ JE OKUPOVÁNA HRÁČEM
    Dim protihrac(7) As XY                                  'ŘADA BUNĚK, KTERÉ JSOU OKUPOVÁNY PROTIHRÁČI
    Dim pohyb As smerHrace                                  'SMĚR POHYBU HRÁČE
    Dim pohybProtihrace(7) As smerHrace                     'SMĚR POHYBU PROTIHRÁČŮ
    Dim stenaVyhovuje As Boolean

    'FORMULÁŘ SE ÚSPĚŠNĚ INICIALIZUJE A NAČÍTÁ DO PAMĚTI
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'NASTAVÍME SI VÝCHOZÍ LEVEL NA 1 A VÝCHOZÍ SKÓRE NA 0
        level = 1
        score = 0
        ' novahra starts both timers, so play begins as soon as the form loads.
        novahra()
    End Sub

    'PŘI STISKU TLAČÍTKA UKLÁDÁME SMĚR POHYBU HRÁČE DO PROMĚNNÉ
    Private Sub Form1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                pohyb = smerHrace.nahoru
            Case Keys.Down
                pohyb = smerHrace.dolu
            Case Keys.Right
                pohyb = smerHrace.vpravo
            Case Keys.Left
                pohyb = smerHrace.vlevo
            Case Keys.Space
                pauza()
        End Select
    End Sub

    'POKUD KLIKNEME NA KONEC, UKONČÍME HRU
    Private Sub KonecToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KonecToolStripMenuItem.Click
        'VOLÁME PŘÍKAZ END PRO UKONČENÍ OKENNÍ APLIKACE
        End
    End Sub

    'PŘI KLIKNUTÍ NA NOVOU HRU VOLÁME USPOŘÁDÁNÍ NOVÉ HRY
    Private Sub NováHraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NováHraToolStripMenuItem.Click
        'VRACÍME ÚROVEŇ NA 1 A NULUJEME SCORE, KTERÉ JE ROVNO 0
        level = 1
        score = 0
        'ZNOVU VOLÁME USPOŘÁDÁNÍ NOVÉ HRY
        novahra()
    End Sub

    'PŘI KLIKNUTÍ NA PAUZU VOLÁME PROCEDURU PAUZA
    Private Sub PauzaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauzaToolStripMenuItem.Click
        pauza()
    End Sub

    'PŘI KLIKNUTÍ NA POKRAČOVAT VOLÁME PROCEDURU PAUZA
    Private Sub PokračovatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PokračovatToolStripMenuItem.Click
        pauza()
    End Sub

    'NÁHODNĚ ROZMÍSTÍME 40 VNITŘNÍCH STĚN HERNÍ PLOCHY
    Public Sub VnitrniStena()

        Dim a, b As Integer
        For i As Integer = 1 To 40
            Do
                ' r.Next(15) + 1 gives 1 to 15, so walls land only in the interior. The player's
                ' cell is already marked hrac and never counts as volno.
                a = r.Next(15) + 1
                b = r.Next(15) + 1
            Loop Until pole(a, b) = obsazeni.volno

            pole(a, b) = obsazeni.zed
            g.DrawImage(ImageList1.Images(8), (a * 35), (b * 35))   '35*35=1225
        Next
    End Sub

    'FUNKCE SPUŠTĚNÁ NA KRESLENÍ BODŮ V POLI
    Public Sub vykreslitBody()
        For a As Integer = 1 To 15
            For b As Integer = 1 To 15
                If pole(a, b) = obsazeni.volno = True Then
                    pole(a, b) = obsazeni.bod
                    g.DrawImage(ImageList1.Images(9), (a * 35), (b * 35))   '35*35=1225
                End If
            Next
        Next
    End Sub

    'FUNKCE SPUŠTĚNÁ NA KRESLENÍ VŠECH PROTIVNÍKŮ V POLI
    Public Sub vykreslitprotihrace()
        Dim i As Integer
        ' There are 3 to 7 opponents for levels 1 to 5. They fill slots 1 to 7 of protihrac, and
        ' slot 0 is never used. Timer2_Tick must compute the same count.
        Dim pocetprotihracu = 2 + level                         'ZÁVISLOST NA LEVELU

        For i = 1 To pocetprotihracu
            Do
                protihrac(i).X = r.Next(15) + 1
                ' Y is 1 to 10, so opponents never start in rows 11 to 15, where the player starts
                ' on row 15.
                protihrac(i).Y = r.Next(10) + 1
            Loop Until pole(protihrac(i).X, protihrac(i).Y) = obsazeni.bod
            ' The opponent starts on a dot, so its cell keeps the dot until it moves off.
            pole(protihrac(i).X, protihrac(i).Y) = obsazeni.protihracBod
            g.DrawImage(ImageList1.Images(7), (protihrac(i).X * 35), (protihrac(i).Y * 35))
            vybratSmerProtihrace(i)
        Next
    End Sub

    'FUNKCE SPUŠTĚNÁ NA NÁHODNÝ VÝBĚR SMĚRU PROTIVNÍKA
    Public Sub vybratSmerProtihrace(ByVal i As Integer)
        'GENERACE NÁHODNÉHO SMĚRU PRO PROTIVNÍKA, KTERÝ JE CELÉ ČÍSLO V ROZMEZÍ 1 AŽ
        'PO POČET DEFINOVANÝCH SMĚRŮ (V TOMTO PŘÍPADĚ 4)
        Select Case r.Next(4) + 1
            Case 1
                pohybProtihrace(i) = smerHrace.nahoru       'POHYB NAHORU
            Case 2
                pohybProtihrace(i) = smerHrace.dolu         'POHYB DOLU
            Case 3
                pohybProtihrace(i) = smerHrace.vpravo       'POHYB VPRAVO
            Case 4
                pohybProtihrace(i) = smerHrace.vlevo        'POHYB VLEVO
        End Select
    End Sub

    'PŘI KAŽDÉM TICKU HODINEK POSUNEME HRÁČE VE ZVOLENÉM SMĚRU
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        'SMAŽEME BÝVALOU POZICI HRÁČE
        g.FillRectangle(Brushes.White, (hrac.X * 35), (hrac.Y * 35), 35, 35)
        ' The player's old cell becomes empty, so a dot eaten there is gone for good.
        pole(hrac.X, hrac.Y) = obsazeni.volno

        'VNITŘNÍ CASE, KTERÝ ZJIŠŤUJE POHYB HRÁČE
        Select Case pohyb
            Case smerHrace.vpravo
                hrac.X += 1
                If pole(hrac.X, hrac.Y) = obsazeni.zed = True Then hrac.X -= 1
            Case smerHrace.vlevo
                hrac.X -= 1
                If pole(hrac.X, hrac.Y) = obsazeni.zed = True Then hrac.X += 1
            Case smerHrace.nahoru
                hrac.Y -= 1
                If pole(hrac.X, hrac.Y) = obsazeni.zed = True Then hrac.Y += 1
            Case smerHrace.dolu
                hrac.Y += 1
                If pole(hrac.X, hrac.Y) = obsazeni.zed = True Then hrac.Y -= 1
        End Select

        'VYKRESLÍME HRÁČE
        g.DrawImage(ImageList1.Images(pohyb), (hrac.X * 35), (hrac.Y * 35))

        'PŘI SNĚDENÍ BODU ROSTE SKÓRE HRÁČE
        If pole(hrac.X, hrac.Y) = obsazeni.bod = True Then
            score += 1
            Label2.Text = "Skóre: " & score
        End If

        'PŘI STŘETU S PROTIVNÍKEM HRA KONČÍ
        If pole(hrac.X, hrac.Y) = obsazeni.protihracBod = True Or pole(hrac.X, hrac.Y) = obsazeni.protihracVolno = True Then
            gameover()
        End If

        pole(hrac.X, hrac.Y) = obsazeni.hrac            'OZNAČÍME BUŇKU HRÁČEM
        ' Score carries over between levels, so each level adds 184 dots. The interior is 15 × 15
        ' = 225 cells, minus 40 walls and the player's start cell, which leaves 184 dots. Level 2
        ' ends at a score of 368.
        If score = (level * 184) Then                   'POKUD HRÁČ SNĚDL VŠECHNY BODY LEVELU (184 NA LEVEL), POSUNUJEM HRÁČE VÝŠ
            level += 1
            novahra()
        End If

        'OBNOVENÍ PICTUREBOXU
        PictureBox1.Refresh()
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim x As Integer
        Dim pocetProtihracu = level + 2

        For x = 1 To pocetProtihracu
            ' When an opponent leaves a cell that held a dot, the dot is redrawn and restored.
            If pole(protihrac(x).X, protihrac(x).Y) = obsazeni.protihracBod = True Then
                g.DrawImage(ImageList1.Images(9), (protihrac(x).X * 35), (protihrac(x).Y * 35))
                pole(protihrac(x).X, protihrac(x).Y) = obsazeni.bod
            Else
                g.FillRectangle(Brushes.White, (protihrac(x).X * 35), (protihrac(x).Y * 35), 35, 35)
                pole(protihrac(x).X, protihrac(x).Y) = obsazeni.volno
            End If

            Select Case pohybProtihrace(x)
                Case smerHrace.nahoru
                    protihrac(x).Y -= 1
                    ' Opponents are blocked by walls and by each other, but not by the player.
                    ' Moving onto the player ends the game.
                    If pole(protihrac(x).X, protihrac(x).Y) = obsazeni.zed = True _
                    Or pole(protihrac(x).X, protihrac(x).Y) = obsazeni.protihracBod = True _
                    Or pole(protihrac(x).X, protihrac(x).Y) = obsazeni.protihracVolno = True _
                    Then
                        protihrac(x).Y += 1
                        vybratSmerProtihrace(x)
                    End If
                Case smerHrace.dolu
                    protihrac(x).Y += 1
                    If pole(protihrac(x).X, protihrac(x).Y) = obsazeni.zed = True _
                    Or pole(protihrac(x).X, protihrac(x).Y) = obsazeni.protihracBod = True _
                    Or pole(protihrac(x).X, protihrac(x).Y) = obsazeni.protihracVolno = True _
                    Then
                        protihrac(x).Y -= 1
                        vybratSmerProtihrace(x)
                    End If
                Case smerHrace.vpravo
                    protihrac(x).X += 1
                    If pole(protihrac(x).X, protihrac(x).Y) = obsazeni.zed = True _
                    Or pole(protihrac(x).X, protihrac(x).Y) = obsazeni.protihracBod = True _
                    Or pole(protihrac(x).X, protihrac(x).Y) = obsazeni.protihracVolno = True _
                    Then
                        protihrac(x).X -= 1
                        vybratSmerProtihrace(x)
                    End If
                Case smerHrace.vlevo
                    protihrac(x).X -= 1
                    If pole(protihrac(x).X, protihrac(x).Y) = obsazeni.zed = True _
                    Or pole(protihrac(x).X, protihrac(x).Y) = obsazeni.protihracBod = True _
                    Or pole(protihrac(x).X, protihrac(x).Y) = obsazeni.protihracVolno = True _
                    Then
                        protihrac(x).X += 1
                        vybratSmerProtihrace(x)
                    End If
            End Select

            'POKUD PROTIVNÍK NARAZÍ NA HRÁČE, HRA KONČÍ
            If pole(protihrac(x).X, protihrac(x).Y) = obsazeni.hrac = True Then gameover()
            ' Stepping onto a dot is remembered so the dot comes back when the opponent leaves.
            If pole(protihrac(x).X, protihrac(x).Y) = obsazeni.bod Then pole(protihrac(x).X, protihrac(x).Y) = obsazeni.protihracBod
            If pole(protihrac(x).X, protihrac(x).Y) = obsazeni.volno Then pole(protihrac(x).X, protihrac(x).Y) = obsazeni.protihracVolno

            ' The direction enum order (up, down, right, left) matches image indices 0 to 3 for
            ' the player and 4 to 7 for opponents. Reordering the enum changes which sprite is
            ' drawn.
            g.DrawImage(ImageList1.Images(pohybProtihrace(x) + 4), (protihrac(x).X * 35), (protihrac(x).Y * 35))
        Next
        PictureBox1.Refresh()
    End Sub

    Public Sub pauza()
        ' Timer1 decides paused or running. Both timers and the two menu items are switched
        ' together so they stay in step. Pokračovat is enabled only while paused, so a game that
        ' was lost or won stays stopped.
        If Timer1.Enabled = True Then
            Timer1.Enabled = False
            Timer2.Enabled = False
            PauzaToolStripMenuItem.Enabled = False          'PŘI PAUZE DEAKTIVUJEME DALŠÍ PAUZU
            PokračovatToolStripMenuItem.Enabled = True      'PŘI PAUZE AKTIVIZUJEME POKRAČOVAT, ABY HRÁČ MOHL HRÁT DÁL
        Else
            If PokračovatToolStripMenuItem.Enabled = True Then
                Timer1.Enabled = True
                Timer2.Enabled = True
                PauzaToolStripMenuItem.Enabled = True
                PokračovatToolStripMenuItem.Enabled = False
            End If
        End If
    End Sub

    Public Sub novahra()
        ' Finishing level 5 raises level to 6, which shows the win screen instead of building a
        ' board.
        If level > 5 Then
            vitez()
        Else
            ' Each new level draws on a fresh bitmap and a new Graphics object; the previous ones
            ' are disposed. All drawing goes to g and appears only after PictureBox1.Refresh.
            If g IsNot Nothing Then g.Dispose()
            If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
            PictureBox1.Image = New Bitmap(595, 595)
            g = Graphics.FromImage(PictureBox1.Image)
            Dim x, y As Integer
            For x = 0 To 17
                For y = 0 To 17
                    pole(x, y) = obsazeni.volno
                Next
            Next
            With g
                .Clear(Color.White)
                For c As Integer = 0 To 16
                    .DrawImage(ImageList1.Images(8), c * 35, 0)
                    .DrawImage(ImageList1.Images(8), 0, c * 35)
                    ' 560 = 16 × 35, the pixel position of the right and bottom border column.
                    .DrawImage(ImageList1.Images(8), 560, c * 35)
                    .DrawImage(ImageList1.Images(8), c * 35, 560)
                    pole(c, 0) = obsazeni.zed
                    pole(0, c) = obsazeni.zed
                    pole(c, 16) = obsazeni.zed
                    pole(16, c) = obsazeni.zed
                Next
                pohyb = smerHrace.vpravo
                ' 525 = 15 × 35, the pixel row of the player's start cell (1, 15).
                .DrawImage(ImageList1.Images(pohyb), 35, 525)
                hrac.X = 1
                hrac.Y = 15
                pole(1, 15) = obsazeni.hrac
            End With
            ' Walls must be placed before dots, and dots before opponents, because each step picks
            ' from cells the previous step left free.
            VnitrniStena()
            vykreslitBody()
            vykreslitprotihrace()
            Label1.Text = "Level: " & level
            Label2.Text = "Skóre: " & score
            Timer1.Start()
            Timer2.Start()
            PauzaToolStripMenuItem.Enabled = True
            PokračovatToolStripMenuItem.Enabled = False
        End If
    End Sub

    Public Sub vitez()
        Timer1.Enabled = False
        Timer2.Enabled = False
        ' Alpha 128 tints the board half-transparently, so the last position stays visible under
        ' the text.
        g.FillRectangle(New SolidBrush(Color.FromArgb(128, Color.LightBlue)), 0, 0, 595, 595)
        Dim font As Font = New Font(FontFamily.GenericSansSerif, 40, FontStyle.Bold)
        g.DrawString("JSTE VÍTĚZ", font, Brushes.Black, 120, 280)
    End Sub

    Public Sub gameover()
        Timer1.Enabled = False
        Timer2.Enabled = False 'Vyplň obdélník
        g.FillRectangle(New SolidBrush(Color.FromArgb(128, Color.LightBlue)), 0, 0, 595, 595)
        Dim font As Font = New Font(FontFamily.GenericSansSerif, 40, FontStyle.Bold)
        g.DrawString("KONEC HRY", font, Brushes.Black, 120, 280)
    End Sub

    Private Sub ZačátečníkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZačátečníkToolStripMenuItem.Click
        ' Only opponent speed changes, in milliseconds per step. The player moves every 300 ms on
        ' Timer1 whatever the difficulty.
        Timer2.Interval = 600
        Label3.Text = "Obtížnost: začátečník"
    End Sub

    Private Sub PokročilýToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PokročilýToolStripMenuItem.Click
        Timer2.Interval = 300
        Label3.Text = "Obtížnost: pokročilý"
    End Sub

    Private Sub ExpertToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpertToolStripMenuItem.Click
        Timer2.Interval = 150
        Label3.Text = "Obtížnost: expert"
    End Sub
End Class
