''' <summary>
''' Randomly varies the EK and VK amounts of each six-row block within a percentage range taken from
''' the dialog, writes them into the current column, and then scales them so the column total moves
''' toward a target sum. Both routines read base amounts from column 11 (rows +0 and +1) and the
''' quantity from row +3, then draw a random percentage for each amount. They next call
''' DurchrechnenLV to refresh totals and derive one correction factor from the target in TextBox7
''' and the total in DataGridView3. Var_rechnen_1 skips blocks marked X in row +4, column 9 during
''' the random step, while Var_rechnen_2 varies every block; in both, only blocks with an empty
''' marker are scaled.
''' </summary>
Module Module_Variabel_rechnen

    '###########################################################################################################
    '#################################     VARIABELN BERECHNUNG                          ######################
    '###########################################################################################################

    'Erster Start
    Sub Var_rechnen_1()
        ' Results go to the column of the current cell, so that cell must sit in the target column
        ' before the call; column 11 supplies the base amounts.
        Dim neue_basis_EK As Double = 0
        Dim neue_basis_VK As Double = 0


        Dim alte_basis_EK As Double = 0
        Dim alte_basis_VK As Double = 0


        Dim zufall_wert As Double

        Dim zeilen_max_ As Integer = 0
        ' Kopfzeilen mit berechnen
        Dim spalte_index As Integer = Form1.DataGridView1.CurrentCellAddress.X


        'Zeilenanzahl ermitteln
        zeilen_max_ = Form1.DataGridView1.Rows.Count - 1

        ' Mengenbegrenzung nach oben Einzelposis immer bis 1
        ' neue Positionsmenge lesen (einzel oder  )
        Dim mengen_bereich As Integer = CInt(Dialog_Main.TextBox58.Text)
        'genaue MB lesen
        Dim mengen_bereich_ab As String = Dialog_Main.TextBox59.Text

        ' maxa is converted with CSng only when CheckBox5 is checked, because AndAlso stops at the
        ' first false test; in that case it must hold numeric text.
        Dim maxa As String = Dialog_Main.TextBox61.Text


        Dim menge_basis As Double = 0

        For zeilen_index = 0 To zeilen_max_ Step 6
            ' Randomize without an argument reseeds the generator from the system timer.
            Randomize()
            alte_basis_EK = Form1.DataGridView1.Rows(zeilen_index + 0).Cells(11).Value
            alte_basis_VK = Form1.DataGridView1.Rows(zeilen_index + 1).Cells(11).Value
            ' The quantity in row +3 decides whether the alternate percentage range applies.
            menge_basis = Form1.DataGridView1.Rows(zeilen_index + 3).Cells(11).Value

            ' Scroll bar values are percentages: HScrollBar1 and HScrollBar4 give the upper
            ' bounds, and HScrollBar2 and HScrollBar3 give the lower bounds, for EK and VK
            ' respectively.
            Dim n_EK_wert As Double = Dialog_Main.HScrollBar1.Value
            Dim n2_EK_wert As Double = Dialog_Main.HScrollBar2.Value
            Dim n_VK_wert As Double = Dialog_Main.HScrollBar4.Value
            Dim n2_VK_wert As Double = Dialog_Main.HScrollBar3.Value


            ' The alternate range from scroll bars 25 to 22 is used for a nonzero quantity no
            ' greater than TextBox61. For example, a quantity of 1 with TextBox61 at 5 uses it,
            ' while a quantity of 0 always keeps the normal range.
            If (Dialog_Main.CheckBox5.Checked = True) AndAlso (CSng(maxa) >= menge_basis) AndAlso (0 <> menge_basis) Then
                n_EK_wert = Dialog_Main.HScrollBar25.Value
                n2_EK_wert = Dialog_Main.HScrollBar24.Value
                n_VK_wert = Dialog_Main.HScrollBar23.Value
                n2_VK_wert = Dialog_Main.HScrollBar22.Value
            End If

            If (Form1.DataGridView1.Rows(zeilen_index + 4).Cells(9).Value <> "X") Then

                Dim z0 As Single = Rnd()
                Randomize()
                ' The draw is uniform over [lower, upper + 1). With upper 110 and lower 90 it is
                ' 21 * Rnd() + 90, so 90 up to just under 111; after the division by 100 this
                ' gives a factor from 0.90 to just under 1.11.
                zufall_wert = (n_EK_wert - n2_EK_wert + 1) * Rnd() + n2_EK_wert
                zufall_wert = CSng(zufall_wert / 100)
                ' The product is stored as two-decimal text; for example, 80 * 1.05 is written as
                ' 84.00.
                Form1.DataGridView1.Rows(zeilen_index + 0).Cells(spalte_index).Value = FormatNumber(alte_basis_EK * zufall_wert, 2, TriState.UseDefault, TriState.UseDefault, TriState.True)

                Dim z25 As Single = Rnd()
                Randomize()
                zufall_wert = 0
                zufall_wert = (n_VK_wert - n2_VK_wert + 1) * Rnd() + n2_VK_wert
                zufall_wert = CSng(zufall_wert / 100)
                Form1.DataGridView1.Rows(zeilen_index + 1).Cells(spalte_index).Value = FormatNumber(alte_basis_VK * zufall_wert, 2, TriState.UseDefault, TriState.UseDefault, TriState.True)
                zufall_wert = 0
            End If

        Next

        ' Summe prüfen
        Call DurchrechnenLV()
        Dim pruef_summe As String = ""
        ' TextBox7 holds the target total; it is kept as formatted text and converted back to a
        ' number implicitly in the subtraction below.
        pruef_summe = FormatNumber(Dialog_Main.TextBox7.Text.ToString, 2, TriState.UseDefault, TriState.UseDefault, TriState.True)
        ' The recalculated column total is read from the first row of DataGridView3, which is why
        ' DurchrechnenLV must run before this line.
        Dim pruef_summe_mk_berichtigt As Double = FormatNumber(Form1.DataGridView3.Rows(0).Cells(spalte_index).Value, 2, TriState.UseDefault, TriState.UseDefault, TriState.True)
        ' The factor is the relative gap rounded to two decimals, plus one. A target of 10000 and
        ' a total of 9500 give 500 / 9500 = 0.0526, which rounds to 0.05 and so to a factor of
        ' 1.05. Because of that rounding, the scaled total generally lands near the target rather
        ' than on it.
        Dim neuer_prozentsatz_gesamt As Double = FormatNumber(pruef_summe - pruef_summe_mk_berichtigt, 2, TriState.UseDefault, TriState.UseDefault, TriState.True)
        'Faktor
        Dim multifaktor As Double = CDbl(FormatNumber(neuer_prozentsatz_gesamt / pruef_summe_mk_berichtigt, 2, TriState.UseDefault, TriState.UseDefault, TriState.True)) + 1


        ' Neue Beträge errechnen
        For zeilen_index = 0 To zeilen_max_ Step 6
            neue_basis_EK = Form1.DataGridView1.Rows(zeilen_index + 0).Cells(spalte_index).Value
            neue_basis_VK = Form1.DataGridView1.Rows(zeilen_index + 1).Cells(spalte_index).Value

            ' wenn EP oder GP
            If (Form1.DataGridView1.Rows(zeilen_index + 4).Cells(9).Value = "") Then
                ' Only blocks whose marker cell is exactly empty are scaled; blocks marked X, or
                ' carrying any other marker, keep their current values.
                Form1.DataGridView1.Rows(zeilen_index + 0).Cells(spalte_index).Value = FormatNumber(neue_basis_EK * multifaktor, 2, TriState.UseDefault, TriState.UseDefault, TriState.True)
                Form1.DataGridView1.Rows(zeilen_index + 1).Cells(spalte_index).Value = FormatNumber(neue_basis_VK * multifaktor, 2, TriState.UseDefault, TriState.UseDefault, TriState.True)

            End If
        Next
        ' Recalculates again so the totals reflect the scaled amounts.
        Call DurchrechnenLV()

    End Sub

    'zweiter Start
    Sub Var_rechnen_2()
        ' Follows the same steps as Var_rechnen_1, but the random variation has no marker check,
        ' so blocks marked X in row +4, column 9 are varied as well. The later scaling still
        ' touches only blocks with an empty marker.
        Dim neue_basis_EK As Double = 0
        Dim neue_basis_VK As Double = 0


        Dim alte_basis_EK As Double = 0
        Dim alte_basis_VK As Double = 0


        Dim zufall_wert As Double

        Dim zeilen_max_ As Integer = 0
        ' Kopfzeilen mit berechnen
        Dim spalte_index As Integer = Form1.DataGridView1.CurrentCellAddress.X


        'Zeilenanzahl ermitteln
        zeilen_max_ = Form1.DataGridView1.Rows.Count - 1

        ' Mengenbegrenzung nach oben Einzelposis immer bis 1
        ' neue Positionsmenge lesen (einzel oder  )
        Dim mengen_bereich As Integer = CInt(Dialog_Main.TextBox58.Text)
        'genaue MB lesen
        Dim mengen_bereich_ab As String = Dialog_Main.TextBox59.Text

        Dim maxa As String = Dialog_Main.TextBox61.Text


        Dim menge_basis As Double = 0

        For zeilen_index = 0 To zeilen_max_ Step 6

            alte_basis_EK = Form1.DataGridView1.Rows(zeilen_index + 0).Cells(11).Value
            alte_basis_VK = Form1.DataGridView1.Rows(zeilen_index + 1).Cells(11).Value
            menge_basis = Form1.DataGridView1.Rows(zeilen_index + 3).Cells(11).Value

            'auf Wahr prüfen

            Dim n_EK_wert As Double = Dialog_Main.HScrollBar1.Value
            Dim n2_EK_wert As Double = Dialog_Main.HScrollBar2.Value
            Dim n_VK_wert As Double = Dialog_Main.HScrollBar4.Value
            Dim n2_VK_wert As Double = Dialog_Main.HScrollBar3.Value


            If (Dialog_Main.CheckBox5.Checked = True) AndAlso (CSng(maxa) >= menge_basis) AndAlso (0 <> menge_basis) Then
                n_EK_wert = Dialog_Main.HScrollBar25.Value
                n2_EK_wert = Dialog_Main.HScrollBar24.Value
                n_VK_wert = Dialog_Main.HScrollBar23.Value
                n2_VK_wert = Dialog_Main.HScrollBar22.Value
            End If



            Dim z0 As Single = Rnd()
            Randomize()
            ' Same draw as in Var_rechnen_1: the result lies in [lower, upper + 1) percent of the
            ' column 11 base.
            zufall_wert = (n_EK_wert - n2_EK_wert + 1) * Rnd() + n2_EK_wert
            zufall_wert = CSng(zufall_wert / 100)
            Form1.DataGridView1.Rows(zeilen_index + 0).Cells(spalte_index).Value = FormatNumber(alte_basis_EK * zufall_wert, 2, TriState.UseDefault, TriState.UseDefault, TriState.True)

            Dim z25 As Single = Rnd()
            Randomize()
            zufall_wert = 0
            zufall_wert = (n_VK_wert - n2_VK_wert + 1) * Rnd() + n2_VK_wert
            zufall_wert = CSng(zufall_wert / 100)
            Form1.DataGridView1.Rows(zeilen_index + 1).Cells(spalte_index).Value = FormatNumber(alte_basis_VK * zufall_wert, 2, TriState.UseDefault, TriState.UseDefault, TriState.True)
            zufall_wert = 0

        Next

        ' Summe prüfen
        Call DurchrechnenLV()
        Dim pruef_summe As String = ""
        pruef_summe = FormatNumber(Dialog_Main.TextBox7.Text.ToString, 2, TriState.UseDefault, TriState.UseDefault, TriState.True)
        ' This total, too, is only valid because DurchrechnenLV has just run.
        Dim pruef_summe_mk_berichtigt As Double = FormatNumber(Form1.DataGridView3.Rows(0).Cells(spalte_index).Value, 2, TriState.UseDefault, TriState.UseDefault, TriState.True)
        Dim neuer_prozentsatz_gesamt As Double = FormatNumber(pruef_summe - pruef_summe_mk_berichtigt, 2, TriState.UseDefault, TriState.UseDefault, TriState.True)
        'Faktor
        Dim multifaktor As Double = CDbl(FormatNumber(neuer_prozentsatz_gesamt / pruef_summe_mk_berichtigt, 2, TriState.UseDefault, TriState.UseDefault, TriState.True)) + 1


        ' Neue Beträge errechnen
        For zeilen_index = 0 To zeilen_max_ Step 6
            neue_basis_EK = Form1.DataGridView1.Rows(zeilen_index + 0).Cells(spalte_index).Value
            neue_basis_VK = Form1.DataGridView1.Rows(zeilen_index + 1).Cells(spalte_index).Value

            ' wenn EP oder GP
            If (Form1.DataGridView1.Rows(zeilen_index + 4).Cells(9).Value = "") Then
                ' A factor below 1 shrinks the amounts: target 9000 against a total of 10000 gives
                ' -0.10 and so a factor of 0.90.
                Form1.DataGridView1.Rows(zeilen_index + 0).Cells(spalte_index).Value = FormatNumber(neue_basis_EK * multifaktor, 2, TriState.UseDefault, TriState.UseDefault, TriState.True)
                Form1.DataGridView1.Rows(zeilen_index + 1).Cells(spalte_index).Value = FormatNumber(neue_basis_VK * multifaktor, 2, TriState.UseDefault, TriState.UseDefault, TriState.True)

            End If
        Next
        Call DurchrechnenLV()
    End Sub

End Module
