' Lists source documents from two database queries in two grids, lets the user tick rows, and from
' the ticked rows writes a request number, clears it, generates WZ documents or exports
' semicolon-separated CSV files. Wczytaj_Dokumenty fills DGV_ZD and DGV_WZ, and the tick handlers
' and select buttons all end in Policz_Wartosc_ZD or Policz_Wartosc_WZ. These two sum the ticked
' values into the column headers and enable or disable the action buttons. The button that clears
' numbers depends on ticks in both grids, so each Policz routine reads the other grid's header
' text as its flag. Actions that change data reload both grids afterwards.
Imports JK_Bibliotekax_4
Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne

Public Class Form_Eksport_Seltero
    Inherits JK_Bibliotekax_4.Form_Pusta



   
    ''' <summary>
    ''' Puts the application version in the title bar. The RowPrePaint handler is attached here with
    ''' AddHandler rather than with Handles.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Eksport_Seltero" & " " & "[ver." & My.Application.Info.Version.ToString & "]"



        AddHandler DGV_WZ.RowPrePaint, AddressOf DGV__RowPrePaint

    End Sub
    ''' <summary>
    ''' Runs before each DGV_WZ row is painted. It colours every cell of the row green when the
    ''' row's DGV_DOK_WZ_BUFOR cell equals 1, and black otherwise. The selection colour is set too,
    ''' so a selected row keeps the same text colour.
    ''' </summary>
    Sub DGV__RowPrePaint(ByVal sender As DataGridView, ByVal e As DataGridViewRowPrePaintEventArgs)
        For Each dCell As DataGridViewCell In sender.Rows(e.RowIndex).Cells
            If sender.Rows(e.RowIndex).Cells.Item("DGV_DOK_WZ_BUFOR").Value = 1 Then
                dCell.Style.ForeColor = Color.Green
                dCell.Style.SelectionForeColor = Color.Green
            Else
                dCell.Style.ForeColor = Color.Black
                dCell.Style.SelectionForeColor = Color.Black
            End If

            dCell.Style.ApplyStyle(dCell.Style)
        Next
    End Sub


    ''' <summary>
    ''' Registers the "Nazwa firmy" parameter, hooks the library's mouse enter and leave effects
    ''' onto the form, and shows both status strips before opening the connection.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        MyApp_Par_Dodatkowe.AddNew("Nazwa firmy", "FIRMA PRZYKLADOWA")

        JK_Bibliotekax_4.JK_Funkcje_Graficzne.JK_Dodaj_Handler_MouseEnter_Leave(Me)

        SS_Dolny.Visible = True
        SS_Gorny.Visible = True

        JK_Bibliotekax_4.Module_JK_Tabele.Ustal_Connection(Me, True, "KB;KP", True)

        ' End stops the whole application at once, so the form never opens when Tag is False after
        ' the connection setup.
        If Me.Tag = False Then
            End
        End If

    End Sub
   
    ''' <summary>
    ''' Ticks every ZD row and then recomputes the ZD total and buttons. Button2 clears every tick
    ''' and Button6 inverts them, and Button4, Button5 and Button7 do the same on DGV_WZ.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Every long action in this form swaps in the red background and calls Refresh first, so
        ' the repaint happens before the work blocks the UI thread. It restores the blue gradient
        ' when the work is done.
        Me.BackgroundImage = My.Resources.Resources.Czerwony
        Me.Refresh()

        For Each row As DataGridViewRow In DGV_ZD.Rows
            row.Cells("DGV_DOK_ZD_check").Value = True
        Next
        Policz_Wartosc_ZD()
        Me.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny31
        Me.Refresh()


    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.BackgroundImage = My.Resources.Resources.Czerwony
        Me.Refresh()
        For Each row As DataGridViewRow In DGV_WZ.Rows
            row.Cells("DGV_DOK_WZ_check").Value = True
        Next
        Policz_Wartosc_WZ()
        Me.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny31
        Me.Refresh()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.BackgroundImage = My.Resources.Resources.Czerwony
        Me.Refresh()

        For Each row As DataGridViewRow In DGV_ZD.Rows
            row.Cells("DGV_DOK_ZD_check").Value = False
        Next
        Policz_Wartosc_ZD()
        Me.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny31
        Me.Refresh()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.BackgroundImage = My.Resources.Resources.Czerwony
        Me.Refresh()

        For Each row As DataGridViewRow In DGV_WZ.Rows
            row.Cells("DGV_DOK_WZ_check").Value = False
        Next
        Policz_Wartosc_WZ()
        Me.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny31
        Me.Refresh()
    End Sub


    ''' <summary>
    ''' Inverts each tick with Not, so ticked rows become unticked and unticked rows become ticked.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.BackgroundImage = My.Resources.Resources.Czerwony
        Me.Refresh()

        For Each row As DataGridViewRow In DGV_ZD.Rows
            row.Cells("DGV_DOK_ZD_check").Value = Not row.Cells("DGV_DOK_ZD_check").Value
        Next
        Policz_Wartosc_ZD()
        Me.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny31
        Me.Refresh()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Me.BackgroundImage = My.Resources.Resources.Czerwony
        Me.Refresh()
        For Each row As DataGridViewRow In DGV_WZ.Rows
            row.Cells("DGV_DOK_WZ_check").Value = Not row.Cells("DGV_DOK_WZ_check").Value
        Next
        Policz_Wartosc_WZ()
        Me.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny31
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Assigning a number and printing both need a request number. Because of Trim, text made only
    ''' of spaces counts as empty and keeps both buttons disabled.
    ''' </summary>
    Private Sub TextBox_Numer_Wniosku_Eksport_Seltero_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Numer_Wniosku_Eksport_Seltero.TextChanged
        Button_Przypisz_Nr.Enabled = TextBox_Numer_Wniosku_Eksport_Seltero.Text.Trim <> ""

        If TextBox_Numer_Wniosku_Eksport_Seltero.Text.Trim = "" Then
            Button_Przypisz_Nr.Text = "Przypisz nr" & vbNewLine & "wniosku" & vbNewLine & vbNewLine & "Podaj nr wniosku"
        Else
            Button_Przypisz_Nr.Text = "Przypisz nr" & vbNewLine & "wniosku"
        End If
        Button_Drukuj.Enabled = TextBox_Numer_Wniosku_Eksport_Seltero.Text.Trim <> ""
    End Sub

    ''' <summary>
    ''' Only clicks on the check column matter. The handler flips the cell value itself and
    ''' recomputes straight away, so the total follows each click.
    ''' </summary>
    Private Sub DGV_WZ_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_WZ.CellContentClick
        If DGV_WZ.Columns.Item(e.ColumnIndex).Name = "DGV_DOK_WZ_check" Then
            DGV_WZ.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Not DGV_WZ.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            Policz_Wartosc_WZ()
        End If
    End Sub

    Private Sub DGV_ZD_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_ZD.CellContentClick
        If DGV_ZD.Columns.Item(e.ColumnIndex).Name = "DGV_DOK_ZD_check" Then
            DGV_ZD.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Not DGV_ZD.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            Policz_Wartosc_ZD()
        End If
    End Sub

    ''' <summary>
    ''' Sums DGV_DOK_WZ_WARTOSC over ticked WZ rows and counts them. The total goes into the column
    ''' header, and the export button and the number-clearing button are switched on or off from
    ''' that result.
    ''' </summary>
    Private Sub Policz_Wartosc_WZ()
        Dim wart As Double = 0
        Dim ile As Integer = 0
        For Each row As DataGridViewRow In DGV_WZ.Rows
            If row.Cells("DGV_DOK_WZ_check").Value = True Then
                wart += row.Cells("DGV_DOK_WZ_WARTOSC").Value
                ile += 1
            End If
        Next
        ' The check uses the count of ticked rows, so rows worth 0 turn the buttons on too.
        If ile <> 0 Then
            ' Example: two ticked rows worth 100 and 250.5 give wart 350.5 and ile 2. The header
            ' then shows "Wartość :" with 350.50 on the next line, grouped by the spaces in the
            ' format string.
            DGV_WZ.Columns("DGV_DOK_WZ_WARTOSC").HeaderText = "Wartość : " & vbNewLine & Format(wart, "### ### ### ##0.00")
            Button_Generuj_Eksport_Seltero.Enabled = True
            Button_Generuj_Eksport_Seltero.Text = "Generuj plik do Huzara"
        Else
            DGV_WZ.Columns("DGV_DOK_WZ_WARTOSC").HeaderText = "Wartość"
            Button_Generuj_Eksport_Seltero.Enabled = False
            Button_Generuj_Eksport_Seltero.Text = "Generuj plik do Huzara" & vbNewLine & "Zaznacz WZ-tki"
        End If
        
        ' The ZD header differs from plain "Wartość" only when Policz_Wartosc_ZD last found ticked
        ' ZD rows. So Button_Usun_Nr stays enabled while either grid has ticks.
        If ile <> 0 Or DGV_ZD.Columns("DGV_DOK_ZD_WARTOSC").HeaderText <> "Wartość" Then
            Button_Usun_Nr.Enabled = True
            Button_Usun_Nr.Text = "Usuń nr" & vbNewLine & "pobrania"
        Else
            Button_Usun_Nr.Enabled = False
            Button_Usun_Nr.Text = "Usuń nr" & vbNewLine & "pobrania" & vbNewLine & vbNewLine & "Zaznacz dokumenty"
        End If
    End Sub

    ''' <summary>
    ''' Works like Policz_Wartosc_WZ but for DGV_ZD. Its total drives Button_Generuj_WZ, and the WZ
    ''' header is read back as the other grid's tick flag.
    ''' </summary>
    Private Sub Policz_Wartosc_ZD()
        Dim wart As Double = 0
        Dim ile As Integer = 0
        For Each row As DataGridViewRow In DGV_ZD.Rows
            If row.Cells("DGV_DOK_ZD_check").Value = True Then
                wart += row.Cells("DGV_DOK_ZD_WARTOSC").Value
                ile += 1
            End If
        Next
        If ile <> 0 Then
            DGV_ZD.Columns("DGV_DOK_ZD_WARTOSC").HeaderText = "Wartość : " & vbNewLine & Format(wart, "### ### ### ##0.00")
            Button_Generuj_WZ.Enabled = True
            Button_Generuj_WZ.Text = "Generuj" & vbNewLine & "WZ"
        Else
            DGV_ZD.Columns("DGV_DOK_ZD_WARTOSC").HeaderText = "Wartość"
            Button_Generuj_WZ.Enabled = False
            Button_Generuj_WZ.Text = "Generuj" & vbNewLine & "WZ" & vbNewLine & vbNewLine & "Zaznacz ZD"
        End If
        
        ' Same combined rule as in Policz_Wartosc_WZ: clearing numbers is allowed when either grid
        ' has ticked rows.
        If ile <> 0 Or DGV_WZ.Columns("DGV_DOK_WZ_WARTOSC").HeaderText <> "Wartość" Then
            Button_Usun_Nr.Enabled = True
            Button_Usun_Nr.Text = "Usuń nr" & vbNewLine & "pobrania"
        Else
            Button_Usun_Nr.Enabled = False
            Button_Usun_Nr.Text = "Usuń nr" & vbNewLine & "pobrania" & vbNewLine & vbNewLine & "Zaznacz dokumenty"
        End If
    End Sub

    ''' <summary>
    ''' Reloads both grids from the database with the current filter checkboxes and number, then
    ''' recomputes totals and buttons.
    ''' </summary>
    Private Sub Wczytaj_Dokumenty()
        ' Exits while the form is hidden. Calls made before Shown do nothing, and the Shown
        ' handler does the first load.
        If Me.Visible = False Then Exit Sub
        Me.BackgroundImage = My.Resources.Resources.Czerwony
        Me.Refresh()


        DGV_ZD.AutoGenerateColumns = False
        Dim pola As String = "CDN.TraNag.TrN_TrNID, CDN.TraNag.TrN_NumerNr, CDN.TraNag.TrN_DataWys AS data, CDN.TraNag.TrN_Bufor, CDN.TraNag.TrN_NumerPelny,  CDN.Magazyny.Mag_Symbol, CDN.TraNag.TrN_RazemNetto, ISNULL ((SELECT DAt_WartoscTxt FROM CDN.DokAtrybuty WHERE (DAt_Kod = 'NUMER_DTA') AND (DAt_TrNId = CDN.TraNag.TrN_TrNID)), '') AS DAt_WartoscTxt, CDN.TraNag.TrN_TrNID"
        Dim tabela As String = "CDN.TraNag LEFT OUTER JOIN CDN.Magazyny ON CDN.TraNag.TrN_MagZrdId = CDN.Magazyny.Mag_MagId"
        ' ZD rows: numbers starting with ZD, source warehouse symbol starting with KRAJ_,
        ' TrN_Bufor 0 and TrN_ZwroconoCalaIlosc below 3. CheckBox_Bez_Numeru adds a condition that
        ' the NUMER_DTA attribute is missing or empty. CheckBox_Wskazany_Numer adds a condition
        ' that it equals the typed number, with single quotes doubled so the text stays inside the
        ' SQL literal.
        Dim warunek As String = "(TrN_ZwroconoCalaIlosc<3) and (CDN.TraNag.TrN_NumerPelny LIKE 'ZD%') AND (CDN.Magazyny.Mag_Symbol LIKE 'KRAJ_%') AND (CDN.TraNag.TrN_Bufor = 0) " & IIf(CheckBox_Bez_Numeru.Checked = True, " and " & " (ISNULL ((SELECT DAt_WartoscTxt FROM CDN.DokAtrybuty AS DokAtrybuty_1 WHERE (DAt_Kod = 'NUMER_DTA') AND (DAt_TrNId = CDN.TraNag.TrN_TrNID)), '') = '') ", "") _
                                            & IIf(CheckBox_Wskazany_Numer.Checked = True, " and " & "(ISNULL ((SELECT DAt_WartoscTxt FROM CDN.DokAtrybuty AS DokAtrybuty_1 WHERE (DAt_Kod = 'NUMER_DTA') AND (DAt_TrNId = CDN.TraNag.TrN_TrNID)), '') = '" & TextBox_Numer_Wniosku_Eksport_Seltero.Text.Trim.Replace("'", "''") & "') ", "")
        Dim order_by As String = "CDN.TraNag.TrN_NumerNr"

        DGV_ZD.DataSource = Tabela_Select(pola, tabela, warunek, order_by, False, 0)

        ' At this point the WZ header still holds the previous load's state. The WZ pass below
        ' runs last and recomputes Button_Usun_Nr from both fresh grids.
        Policz_Wartosc_ZD()
        '----------------- DGV_WZ
        DGV_WZ.AutoGenerateColumns = False
        ' The WZ value is TrN_WartoscZakupu divided by TrN_KursL. WZ rows come from warehouses
        ' whose symbol starts with SC_ and have TrN_Bufor 1, and the same two attribute filters
        ' apply.
        Dim pola_WZ As String = "CDN.TraNag.TrN_TrNID, CDN.TraNag.TrN_DataWys AS data, CDN.TraNag.TrN_Bufor, CDN.TraNag.TrN_NumerPelny, CDN.TraNag.TrN_WartoscZakupu / CDN.TraNag.TrN_KursL AS Tre_WartoscZakupu, ISNULL ((SELECT DAt_WartoscTxt FROM CDN.DokAtrybuty WHERE (DAt_Kod = 'NUMER_DTA') AND (DAt_TrNId = CDN.TraNag.TrN_TrNID)), '') AS DAt_WartoscTxt"
        Dim tabela_WZ As String = "CDN.TraNag INNER JOIN CDN.Magazyny ON CDN.TraNag.TrN_MagZrdId = CDN.Magazyny.Mag_MagId"
        Dim warunek_WZ As String = "(CDN.Magazyny.Mag_Symbol LIKE 'SC_%') AND (CDN.TraNag.TrN_Bufor = 1) AND (CDN.TraNag.TrN_NumerPelny LIKE 'WZ%') " & IIf(CheckBox_Bez_Numeru.Checked = True, " and " & " (ISNULL ((SELECT DAt_WartoscTxt FROM CDN.DokAtrybuty AS DokAtrybuty_1 WHERE (DAt_Kod = 'NUMER_DTA') AND (DAt_TrNId = CDN.TraNag.TrN_TrNID)), '') = '') ", "") _
                                    & IIf(CheckBox_Wskazany_Numer.Checked = True, " and " & "(ISNULL ((SELECT DAt_WartoscTxt FROM CDN.DokAtrybuty AS DokAtrybuty_1 WHERE (DAt_Kod = 'NUMER_DTA') AND (DAt_TrNId = CDN.TraNag.TrN_TrNID)), '') = '" & TextBox_Numer_Wniosku_Eksport_Seltero.Text.Trim.Replace("'", "''") & "') ", "")
        Dim order_by_WZ As String = "CDN.TraNag.TrN_NumerNr"

        DGV_WZ.DataSource = Tabela_Select(pola_WZ, tabela_WZ, warunek_WZ, order_by, False, 0)
        Policz_Wartosc_WZ()

        Me.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny31
        Me.Refresh()

    End Sub

   
    ''' <summary>
    ''' Writes the typed request number into the NUMER_DTA attribute of every ticked document in
    ''' both grids, then reloads.
    ''' </summary>
    Private Sub Button_Przypisz_Nr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Przypisz_Nr.Click
        Me.BackgroundImage = My.Resources.Resources.Czerwony
        Me.Refresh()

        For Each row As DataGridViewRow In DGV_ZD.Rows
            If row.Cells("DGV_DOK_ZD_check").Value = True Then
                ' A ticked row that already has a number is overwritten only when the user picks
                ' the first button. Each such row gets its own prompt, and rows without a number
                ' are written without asking.
                If row.Cells("DGV_DOK_ZD_NR_Eksport_Seltero").Value <> "" Then
                    If JK_Komunikat(_Tlo.Standard, _Ikona.Ostrzezenie, "Uwaga!", "Dokument : " & row.Cells("DGV_DOK_ZD").Value & " ma już przypisany Nr wniosku Huzara : " & row.Cells("DGV_DOK_ZD_NR_Eksport_Seltero").Value & "||Czy zamienić numer wniosku na : " & TextBox_Numer_Wniosku_Eksport_Seltero.Text.Trim, "Tak", _Button_Ikona.OK, "Nie", _Button_Ikona.Anuluj, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.Brak, Nothing) = JK_Komunikat_DialogResult_Enum.Button1 Then
                        Przypisz_NR_Eksport_Seltero_ZD(row, True)
                    End If
                Else
                    Przypisz_NR_Eksport_Seltero_ZD(row, True)
                End If
            End If
        Next
        For Each row As DataGridViewRow In DGV_WZ.Rows
            If row.Cells("DGV_DOK_WZ_check").Value = True Then
                If row.Cells("DGV_DOK_WZ_NR_Eksport_Seltero").Value <> "" Then
                    If JK_Komunikat(_Tlo.Standard, _Ikona.Ostrzezenie, "Uwaga!", "Dokument : " & row.Cells("DGV_DOK_WZ").Value & " ma już przypisany Nr wniosku Huzara : " & row.Cells("DGV_DOK_WZ_NR_Eksport_Seltero").Value & "||Czy zamienić numer wniosku na : " & TextBox_Numer_Wniosku_Eksport_Seltero.Text.Trim, "Tak", _Button_Ikona.OK, "Nie", _Button_Ikona.Anuluj, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.Brak, Nothing) = JK_Komunikat_DialogResult_Enum.Button1 Then
                        Przypisz_NR_Eksport_Seltero_WZ(row, True)
                    End If
                Else
                    Przypisz_NR_Eksport_Seltero_WZ(row, True)
                End If
            End If
        Next
        ' The reload shows the new numbers and recomputes totals and buttons.
        Wczytaj_Dokumenty()
    End Sub

    ''' <summary>
    ''' Finds the document by its full number among rows with TrN_Bufor 0 and uses only the first
    ''' match. If none is found, nothing is written.
    ''' </summary>
    Private Sub Przypisz_NR_Eksport_Seltero_ZD(ByVal pom_row As DataGridViewRow, ByVal _Przypisz As Boolean)
        Dim dt As DataTable = Tabela_Select("TrN_TrNID", "CDN.TraNag", "TrN_Bufor=0 and TrN_Numerpelny='" & Convert.ToString(pom_row.Cells("DGV_DOK_ZD").Value).Replace("'", "''") & "'", "", False, 0)
        If dt.Rows.Count > 0 Then
            Dim dt_NR_DTA As DataTable = Tabela_Select("DAt_DAtId", "CDN.DokAtrybuty", "(DAt_Kod = 'NUMER_DTA') AND (DAt_TrNId = " & dt.Rows(0).Item("TrN_TrNID") & ")", "", False, 0)
            Dim zapytanie As String = ""
            ' An existing NUMER_DTA attribute is updated, either to the typed number or, when
            ' clearing, to empty text, so the attribute row is kept. A new one is inserted only
            ' when assigning.
            If dt_NR_DTA.Rows.Count > 0 Then
                zapytanie = "UPDATE CDN.DokAtrybuty SET DAt_WartoscTxt='" & IIf(_Przypisz, TextBox_Numer_Wniosku_Eksport_Seltero.Text.Trim.Replace("'", "''"), "") & "' WHERE DAt_Kod='NUMER_DTA' AND DAt_TrNId=" & dt.Rows(0).Item("TrN_TrNID")
            Else
                ' When clearing a document that has no attribute, no INSERT is built and zapytanie
                ' keeps its empty value.
                If _Przypisz = True Then
                    zapytanie = "INSERT INTO CDN.DokAtrybuty ( DAt_Kod, DAt_DeAId, DAt_WartoscTxt, DAt_TrNId) VALUES ('NUMER_DTA',7,'" & TextBox_Numer_Wniosku_Eksport_Seltero.Text.Trim.Replace("'", "''") & "'," & dt.Rows(0).Item("TrN_TrNID") & ")"
                End If
            End If
            Tabela_WykonajPolecenie(zapytanie, False, 0)
        End If
    End Sub
    ''' <summary>
    ''' Same steps as the ZD variant, but the document lookup accepts any TrN_Bufor other than -1.
    ''' </summary>
    Private Sub Przypisz_NR_Eksport_Seltero_WZ(ByVal pom_row As DataGridViewRow, ByVal _Przypisz As Boolean)
        Dim dt As DataTable = Tabela_Select("TrN_TrNID", "CDN.TraNag", "TrN_Bufor<>-1 and TrN_Numerpelny='" & Convert.ToString(pom_row.Cells("DGV_DOK_WZ").Value).Replace("'", "''") & "'", "", False, 0)
        If dt.Rows.Count > 0 Then
            Dim dt_NR_DTA As DataTable = Tabela_Select("DAt_DAtId", "CDN.DokAtrybuty", "(DAt_Kod = 'NUMER_DTA') AND (DAt_TrNId = " & dt.Rows(0).Item("TrN_TrNID") & ")", "", False, 0)
            Dim zapytanie As String = ""
            If dt_NR_DTA.Rows.Count > 0 Then
                zapytanie = "UPDATE CDN.DokAtrybuty SET DAt_WartoscTxt='" & IIf(_Przypisz, TextBox_Numer_Wniosku_Eksport_Seltero.Text.Trim.Replace("'", "''"), "") & "' WHERE DAt_Kod='NUMER_DTA' AND DAt_TrNId=" & dt.Rows(0).Item("TrN_TrNID")
            Else
                If _Przypisz = True Then
                    zapytanie = "INSERT INTO CDN.DokAtrybuty ( DAt_Kod, DAt_DeAId, DAt_WartoscTxt, DAt_TrNId) VALUES ('NUMER_DTA',7,'" & TextBox_Numer_Wniosku_Eksport_Seltero.Text.Trim.Replace("'", "''") & "'," & dt.Rows(0).Item("TrN_TrNID") & ")"
                End If
            End If
            Tabela_WykonajPolecenie(zapytanie, False, 0)
        End If
    End Sub

    ''' <summary>
    ''' After one confirmation, clears the NUMER_DTA value of every ticked row in both grids through
    ''' the Przypisz routines with False, then reloads.
    ''' </summary>
    Private Sub Button_Usun_Nr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Usun_Nr.Click
        If JK_Komunikat(_Tlo.Standard, _Ikona.Ostrzezenie, "Uwaga!", "Czy usunąć numery wniosku Huzara z zaznaczonych dokumentów ?", "Tak", _Button_Ikona.OK, "Nie", _Button_Ikona.Anuluj, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.Brak, Nothing) = JK_Komunikat_DialogResult_Enum.Button1 Then
            Me.BackgroundImage = My.Resources.Resources.Czerwony
            Me.Refresh()

            For Each row As DataGridViewRow In DGV_ZD.Rows
                If row.Cells("DGV_DOK_ZD_check").Value = True Then
                    Przypisz_NR_Eksport_Seltero_ZD(row, False)
                End If
            Next
            For Each row As DataGridViewRow In DGV_WZ.Rows
                If row.Cells("DGV_DOK_WZ_check").Value = True Then
                    Przypisz_NR_Eksport_Seltero_WZ(row, False)
                End If
            Next
            Wczytaj_Dokumenty()
        End If
        
    End Sub

  
    Private Sub Button_Drukuj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Drukuj.Click
        If JK_Czy_Demo() = True Then Exit Sub
        

    End Sub

    ''' <summary>
    ''' Does nothing when JK_Czy_Demo reports demo mode.
    ''' </summary>
    Private Sub Button_Generuj_Eksport_Seltero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Generuj_Eksport_Seltero.Click

        If JK_Czy_Demo() = True Then Exit Sub
        Generuj_Eksport_Seltero()
    End Sub

    ''' <summary>
    ''' Writes one to three CSV files from the ticked WZ documents. Each file covers a different
    ''' subset of goods, picked by country of origin TR and by CN codes starting with 6109 or 6212.
    ''' </summary>
    Friend Sub Generuj_Eksport_Seltero()
        ' File count: TR ticked plus one file gives 2, TR plus split gives 3, no TR plus one file
        ' gives 1, and no TR plus split gives 2. Only the count 3 means TR together with the CN
        ' split.
        Dim ile_plik As Integer = 0
        If CheckBox_Genruj_TR.Checked = True Then
            ile_plik += 1
        End If

        If CheckBox_Generuj_Jeden_Plik.Checked = True Then
            ile_plik += 1
        Else
            ile_plik += 2
        End If

        ' Each pass first picks a suggested file name for that subset. The filter chosen later in
        ' the pass follows the same branches, so name and content match.
        For i As Integer = 1 To ile_plik
            If ile_plik = 3 Then
                Select Case i
                    Case 1
                        SaveFileDialog1.FileName = "POBRANIE_NR_" & TextBox_Numer_Wniosku_Eksport_Seltero.Text.Trim & "_Plik_TR.csv"
                    Case 2
                        SaveFileDialog1.FileName = "POBRANIE_NR_" & TextBox_Numer_Wniosku_Eksport_Seltero.Text.Trim & "_Plik_bez_6109_6212.csv"
                    Case 3
                        SaveFileDialog1.FileName = "POBRANIE_NR_" & TextBox_Numer_Wniosku_Eksport_Seltero.Text.Trim & "_Plik_z_6109_6212.csv"
                End Select
            Else
                If CheckBox_Genruj_TR.Checked = True Then
                    Select Case i
                        Case 1
                            SaveFileDialog1.FileName = "POBRANIE_NR_" & TextBox_Numer_Wniosku_Eksport_Seltero.Text.Trim & "_Plik_TR.csv"
                        Case 2
                            SaveFileDialog1.FileName = "POBRANIE_NR_" & TextBox_Numer_Wniosku_Eksport_Seltero.Text.Trim & ".csv"
                    End Select
                Else
                    If CheckBox_Generuj_Jeden_Plik.Checked = True Then
                        SaveFileDialog1.FileName = "POBRANIE_NR_" & TextBox_Numer_Wniosku_Eksport_Seltero.Text.Trim & ".csv"
                    Else
                        Select Case i
                            Case 1
                                SaveFileDialog1.FileName = "POBRANIE_NR_" & TextBox_Numer_Wniosku_Eksport_Seltero.Text.Trim & "_Plik_bez_6109_6212.csv"
                            Case 2
                                SaveFileDialog1.FileName = "POBRANIE_NR_" & TextBox_Numer_Wniosku_Eksport_Seltero.Text.Trim & "_Plik_z_6109_6212.csv"

                        End Select

                    End If
                End If
            End If
            ' Cancelling the dialog skips only this file, and the loop goes on to offer the next
            ' one.
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.BackgroundImage = My.Resources.Resources.Czerwony
                Me.Refresh()

                Dim pom_naglowek As String = "WLASCICIEL_SKROT;ODBIORCA_SKROT;DATA;SYMBOL;ILOSC;SAD_ZLOZENIA" & vbNewLine
                Dim file_path As String = SaveFileDialog1.FileName
                Dim fs As System.IO.FileStream = System.IO.File.Open(file_path, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.None)
                ' Writes the header line first. Data lines follow it in the same UTF-8 encoding.
                Dim info() As Byte = New System.Text.UTF8Encoding(True).GetBytes(pom_naglowek)
                fs.Write(info, 0, info.Length)
                Dim filtr As String = ""
                ' Builds an OR list of TrN_TrNID from ticked WZ rows. Example: ticked IDs 15 and
                ' 22 give " ( CDN.TraNag.TrN_TrNID=15 or  CDN.TraNag.TrN_TrNID=22) ".
                For Each row As DataGridViewRow In DGV_WZ.Rows
                    If row.Cells("DGV_DOK_WZ_check").Value = True Then
                        filtr = filtr & IIf(filtr <> "", " or ", "") & " CDN.TraNag.TrN_TrNID=" & row.Cells("DGV_DOK_WZ_ID").Value
                    End If
                Next
                filtr = " (" & filtr & ") "

                ' After the parentheses are added, filtr is never empty, so each subset condition
                ' is joined with AND. The single-file case adds no condition.
                If ile_plik = 3 Then
                    Select Case i
                        Case 1
                            filtr = filtr & IIf(filtr <> "", " AND ", "") & " (CDN.Towary.Twr_KrajPochodzenia LIKE 'TR') "
                        Case 2
                            filtr = filtr & IIf(filtr <> "", " AND ", "") & " ( ((CDN.KodyCN.KCN_Kod NOT LIKE '6109%') and (CDN.KodyCN.KCN_Kod NOT LIKE '6212%')) and (CDN.Towary.Twr_KrajPochodzenia not LIKE 'TR') ) "
                        Case 3
                            filtr = filtr & IIf(filtr <> "", " AND ", "") & " ( ((CDN.KodyCN.KCN_Kod LIKE '6109%') or (CDN.KodyCN.KCN_Kod LIKE '6212%')) and (CDN.Towary.Twr_KrajPochodzenia not LIKE 'TR') ) "
                    End Select

                Else
                    If CheckBox_Genruj_TR.Checked = True Then
                        Select Case i
                            Case 1
                                filtr = filtr & IIf(filtr <> "", " AND ", "") & " (CDN.Towary.Twr_KrajPochodzenia LIKE 'TR') "
                            Case 2
                                filtr = filtr & IIf(filtr <> "", " AND ", "") & " (CDN.Towary.Twr_KrajPochodzenia not LIKE 'TR') "
                        End Select
                    Else
                        If CheckBox_Generuj_Jeden_Plik.Checked = True Then
                        Else
                            Select Case i
                                Case 1
                                    filtr = filtr & IIf(filtr <> "", " AND ", "") & " ((CDN.KodyCN.KCN_Kod NOT LIKE '6109%') and (CDN.KodyCN.KCN_Kod NOT LIKE '6212%')) "
                                Case 2
                                    filtr = filtr & IIf(filtr <> "", " AND ", "") & " ((CDN.KodyCN.KCN_Kod LIKE '6109%') or (CDN.KodyCN.KCN_Kod LIKE '6212%')) "
                            End Select

                        End If

                    End If
                End If


                ' Every data line starts with the "Nazwa firmy" value for both WLASCICIEL_SKROT
                ' and ODBIORCA_SKROT, then today's date as yyyy-MM-dd.
                Dim pom_NR_WIER_HUZ As String = JK_Rejestry.Rejestr_Odczytaj("Nazwa firmy", False).ToString.Trim & ";" & JK_Rejestry.Rejestr_Odczytaj("Nazwa firmy", False).ToString.Trim & ";" & Format(Now, "yyyy-MM-dd") & ";"

                Dim pom_Pola As String = "TrE_TwrKod, SUM(TrE_IloscJM) AS TrE_IloscJM, pom_ogl"
                ' For each item of the chosen WZ documents, the inner query takes the product code
                ' and quantity from the TraSElem link. It also follows TrS_TrSIdDost back to the
                ' delivery document to read its attribute with DAt_DeAId 21 as pom_ogl, and uses
                ' empty text when there is none.
                Dim pom_tabela As String = "  (SELECT     CDN.TraElem.TrE_TwrKod, TraSElem_1.TrS_Ilosc AS TrE_IloscJM, ISNULL ((SELECT     TOP (1) ISNULL ((SELECT     TOP (1) ISNULL(DAt_WartoscTxt, '') AS DAt_WartoscTxt FROM CDN.DokAtrybuty WHERE (DAt_DeAId = 21) AND (DAt_TrNId = TraNag_1.TrN_TrNID)), '') AS pom_ogl "
                pom_tabela += " FROM CDN.TraElem AS TraElem_1 INNER JOIN CDN.TraNag AS TraNag_1 ON TraElem_1.TrE_TrNId = TraNag_1.TrN_TrNID INNER JOIN CDN.TraSElem ON TraElem_1.TrE_TrEID = CDN.TraSElem.TrS_TrEId LEFT OUTER JOIN CDN.DokAtrybuty AS DokAtrybuty_1 ON TraNag_1.TrN_TrNID = DokAtrybuty_1.DAt_TrNId WHERE     (CDN.TraSElem.TrS_TrSID = TraSElem_1.TrS_TrSIdDost)), '') AS pom_ogl "
                ' Grouping by product code and pom_ogl sums quantities per pair. Example: product
                ' X with 3 plus 2 units from deliveries carrying value a and 4 units carrying
                ' value b gives the lines X;5;a and X;4;b.
                pom_tabela = pom_tabela & " FROM CDN.TraNag INNER JOIN CDN.TraElem ON CDN.TraNag.TrN_TrNID = CDN.TraElem.TrE_TrNId INNER JOIN CDN.Towary ON CDN.TraElem.TrE_TwrId = CDN.Towary.Twr_TwrId INNER JOIN CDN.TraSElem AS TraSElem_1 ON CDN.TraElem.TrE_TrEID = TraSElem_1.TrS_TrEId LEFT OUTER JOIN CDN.KodyCN ON CDN.Towary.Twr_KCNId = CDN.KodyCN.KCN_KCNId WHERE " & filtr & " ) AS derivedtbl_1 GROUP BY TrE_TwrKod, pom_ogl"

                Dim pom_filtr As String = ""
                Dim pom_order_by As String = "TrE_TwrKod"

                Dim dt_WZ_Elem As DataTable = Tabela_Select(pom_Pola, pom_tabela, pom_filtr, pom_order_by, False, 0)
                Dim czy_brak_SAD As Boolean = False
                For Each row As DataRow In dt_WZ_Elem.Rows
                    Dim pom_wart As String = ""
                    ' A pom_ogl shorter than 10 characters after trimming goes out as an empty
                    ' SAD_ZLOZENIA. It also marks the export as having errors, but the line is
                    ' still written.
                    If row("pom_ogl").ToString.Trim.Length < 10 Then
                        pom_wart = ""
                        czy_brak_SAD = True
                    Else
                        pom_wart = row("pom_ogl")
                    End If
                    ' The quantity is turned into text by default conversion, so its decimal
                    ' separator follows the current culture.
                    Dim pom As String = pom_NR_WIER_HUZ & row("TrE_TwrKod") & ";" & row("TrE_IloscJM") & ";" & pom_wart
                    pom = pom & vbNewLine

                    Dim info1() As Byte = New System.Text.UTF8Encoding(True).GetBytes(pom)
                    fs.Write(info1, 0, info1.Length)
                Next


                fs.Close()
                ' The user gets a warning if any line got an empty SAD_ZLOZENIA, and a green
                ' success message otherwise.
                If czy_brak_SAD = True Then
                    JK_Komunikat(_Tlo.Standard, _Ikona.Information, "Status", "Eksport danych do pliku :" & "||" & file_path.Trim & "||wykonano ALE z błędami !||Sprawdź w pliku co jest nie tak !", "", _Button_Ikona.OK, "", _Button_Ikona.Brak, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.Brak, Nothing)
                Else
                    JK_Komunikat(_Tlo.Zielony, _Ikona.Information, "Status", "Eksport danych do pliku :" & "||" & file_path.Trim & "||wykonano pomyślnie.", "", _Button_Ikona.OK, "", _Button_Ikona.Brak, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.Brak, Nothing)
                End If

                Me.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny31
                Me.Refresh()

            End If
        Next





    End Sub

   
    Private Sub Button_Odswiez_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Odswiez.Click
        Wczytaj_Dokumenty()

    End Sub

    ''' <summary>
    ''' Shows a new status form stored in JK_Eksport_Seltero_Module, runs
    ''' GenerujDokumenty.Generuj_Dokumenty between JK_Powiedz(True) and JK_Powiedz(False), and
    ''' reloads the grids afterwards.
    ''' </summary>
    Private Sub Button_Generuj_WZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Generuj_WZ.Click
        Me.BackgroundImage = My.Resources.Resources.Czerwony
        Me.Refresh()

        JK_Bibliotekax_4.Module_JK_Funkcje.JK_Powiedz(True)
        JK_Eksport_Seltero_Module.Form_Status = New JK_Bibliotekax_4.JK_Form_Status
        JK_Eksport_Seltero_Module.Form_Status.Show()

        GenerujDokumenty.Generuj_Dokumenty()

        Me.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny31
        Me.Refresh()
        Wczytaj_Dokumenty()

        JK_Bibliotekax_4.Module_JK_Funkcje.JK_Powiedz(False)

    End Sub

    ''' <summary>
    ''' Loads the grids, then forces all four action buttons into their disabled state with hint
    ''' texts. This overrides what the Policz routines set during the load, until the user ticks
    ''' rows or types a number.
    ''' </summary>
    Private Sub JK_Eksport_Seltero_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Wczytaj_Dokumenty()
        Button_Generuj_Eksport_Seltero.Enabled = False
        Button_Generuj_Eksport_Seltero.Text = "Generuj plik do Huzara" & vbNewLine & "Zaznacz WZ-tki"
        Button_Generuj_WZ.Enabled = False
        Button_Generuj_WZ.Text = "Generuj" & vbNewLine & "WZ" & vbNewLine & vbNewLine & "Zaznacz ZD"
        Button_Usun_Nr.Enabled = False
        Button_Usun_Nr.Text = "Usuń nr" & vbNewLine & "pobrania" & vbNewLine & vbNewLine & "Zaznacz dokumenty"
        Button_Przypisz_Nr.Enabled = False
        Button_Przypisz_Nr.Text = "Przypisz nr" & vbNewLine & "wniosku" & vbNewLine & vbNewLine & "Podaj nr wniosku"

    End Sub

    ''' <summary>
    ''' Keeps the two filter checkboxes exclusive. Ticking this one while the other is ticked only
    ''' unticks the other, and the other's unticked branch then does the reload, so each change
    ''' reloads once.
    ''' </summary>
    Private Sub CheckBox_Bez_Numeru_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Bez_Numeru.CheckedChanged
        If CheckBox_Bez_Numeru.Checked = True Then
            If CheckBox_Wskazany_Numer.Checked = False Then
                Wczytaj_Dokumenty()
            Else
                CheckBox_Wskazany_Numer.Checked = False
            End If
        Else
            Wczytaj_Dokumenty()
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the CheckBox_Bez_Numeru handler: at most one number filter is active, and each
    ''' change ends in exactly one reload.
    ''' </summary>
    Private Sub CheckBox_Wskazany_Numer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Wskazany_Numer.CheckedChanged
        If CheckBox_Wskazany_Numer.Checked = True Then
            If CheckBox_Bez_Numeru.Checked = False Then
                Wczytaj_Dokumenty()
            Else
                CheckBox_Bez_Numeru.Checked = False
            End If
        Else
            Wczytaj_Dokumenty()
        End If
    End Sub

    Private Sub CheckBox_Generuj_Jeden_Plik_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Generuj_Jeden_Plik.CheckedChanged
    End Sub

    Private Sub CheckBox_Genruj_TR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Genruj_TR.CheckedChanged

    End Sub
End Class
