''' <summary>
''' Loads a ticket string such as "A;3|B;5|" (type;count entries separated by "|") and lets the user
''' spend tickets from one entry, keeping a "$"-separated history of time@device@marker@tickets
''' records shown in Dgw1. On load, a "st" history record is added and JegyekBetolt parses both
''' strings into JegyTabla, the grid and up to four ticket buttons. A ticket button click sets
''' ValasztottJegy and shows the adjust group, the up/down buttons set FelhasznalandoJegyek, and
''' Btn_Felhasznal writes the reduced count back, rebuilds the string, adds a "mod" record, hands
''' the string to QRPrint and calls JegyekBetolt again. The available count, the selected row and
''' the counter are shared between these handlers through labels and fields.
''' </summary>
Public Class Tickets
    Public GLB_TicketsTExt As String
    ''' <summary>
    ''' Grows by one record per load and per spend, each ending with "$"; it is only ever appended
    ''' to, never trimmed.
    ''' </summary>
    Private TicketHystory As String
    ''' <summary>
    ''' Row of JegyTabla picked by the last ticket button click, 1 to 4; it stays 0 until a button
    ''' is clicked.
    ''' </summary>
    Private ValasztottJegy As Integer
    ''' <summary>
    ''' Row m+1 holds ticket entry m: column 0 its index, column 1 its type, column 2 its count; row
    ''' 0 and columns 3 and 4 are not used here.
    ''' </summary>
    Dim JegyTabla(30, 4) As String
    Private FelhasznalandoJegyek As Integer
    ''' <summary>
    ''' Set to the last split index, not the split length, so "A;3|B;5|" splits into three parts and
    ''' gives 2, matching the trailing "|" that the rebuild loop always writes.
    ''' </summary>
    Dim Jegyekszama As Integer
    Dim Gepnev As String


    Private Sub Tickets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Gepnev = Form1.Txt_WinDevName.Text
        ' Opens the history with the incoming ticket string before JegyekBetolt reads the history,
        ' so the grid always shows at least this record.
        TicketHystory = TicketHystory & Now() & "@" & Gepnev & "@st@" & GLB_TicketsTExt & "$"

        JegyekBetolt()

    End Sub

    Sub JegyekBetolt()
        ' ha a glb_ticketsText -ben van tartalom,
        ' akkor be kell módosítani a beolvasott sztring alapján a gombokat, textboxot és adatokat
        'a JegyTabla tömbben tároljuk a mezőket és gombokat pl. 1;4

        ' jegyelőzmény feltöltése ha van

        If TicketHystory <> Nothing Then


            ' Rows are cleared and re-added on every reload, so the grid mirrors the whole history
            ' string each time.
            Dgw1.Rows.Clear()
            If TicketHystory.Contains("$") Then
                Dim bejegyzesek() As String = TicketHystory.Split("$")
                Dim mezok() As String

                For i As Integer = 0 To bejegyzesek.Length - 1
                    If bejegyzesek(i).Contains("@") Then

                        mezok = bejegyzesek(i).Split("@")

                        Dgw1.Rows.Add()
                        ' Grid rows are addressed by the split index i, which lines up with the
                        ' added row only while every earlier part contained "@"; the empty part
                        ' after the final "$" has none and adds no row.
                        Dgw1.Rows(i).Cells(0).Value = mezok(0)
                        ' Column 1 shows the ticket string (field 3), column 2 the device (field
                        ' 1) and column 3 the "st"/"mod" marker (field 2).
                        Dgw1.Rows(i).Cells(1).Value = mezok(3)
                        Dgw1.Rows(i).Cells(2).Value = mezok(1)
                        Dgw1.Rows(i).Cells(3).Value = mezok(2)

                    End If
                Next
            End If


        End If

        ' Jegygombok, szöveg törlése

        Btn_Ticket1.Visible = False
        Btn_Ticket2.Visible = False
        Btn_Ticket3.Visible = False
        Btn_Ticket4.Visible = False
        Btn_Ticket1.BackColor = Color.LightGray
        Btn_Ticket2.BackColor = Color.LightGray
        Btn_Ticket3.BackColor = Color.LightGray
        Btn_Ticket4.BackColor = Color.LightGray
        Jegyekszama = 0
        TextBox1.Text = GLB_TicketsTExt
        Grp_Felhasznal.Visible = False

        ' ha van tikett
        If GLB_TicketsTExt <> Nothing Then
            ' sztringekre vágni | szerint
            If GLB_TicketsTExt.Contains("|") Then
                Dim jegyek() As String = GLB_TicketsTExt.Split("|")
                ' sztrirngeket | rel daraboljuk és pontosvesszővel a típus és mennyiség

                For m As Integer = 0 To jegyek.Length - 1

                    If jegyek(m).Contains(";") Then
                        Dim Reszek() As String = jegyek(m).Split(";")
                        ' Parts without ";", such as the empty one after a trailing "|", leave
                        ' their row of JegyTabla as it was.
                        JegyTabla(m + 1, 0) = m
                        JegyTabla(m + 1, 1) = Reszek(0)
                        JegyTabla(m + 1, 2) = Reszek(1)
                    End If
                    Jegyekszama = m
                Next
            End If


            FelhasznalandoJegyek = 0
            Btn_Felhasznal.Enabled = False
            Lbl_felhasznalandoJegy.Text = FelhasznalandoJegyek
            ' Only four buttons exist, so entries past the fourth are kept in JegyTabla and the
            ' rebuilt string but get no button.
            If Jegyekszama > 0 Then
                Btn_Ticket1.Visible = True
                Btn_Ticket1.Text = JegyTabla(1, 1) & ": " & JegyTabla(1, 2) & "db"

            End If
            If Jegyekszama > 1 Then
                Btn_Ticket2.Visible = True
                Btn_Ticket2.Text = JegyTabla(2, 1) & ": " & JegyTabla(2, 2) & "db"
            End If
            If Jegyekszama > 2 Then
                Btn_Ticket3.Visible = True
                Btn_Ticket3.Text = JegyTabla(3, 1) & ": " & JegyTabla(3, 2) & "db"
            End If
            If Jegyekszama > 3 Then
                Btn_Ticket4.Visible = True
                Btn_Ticket4.Text = JegyTabla(4, 1) & ": " & JegyTabla(4, 2) & "db"
            End If
        End If

    End Sub

    Private Sub Btn_Ticket1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ticket1.Click
        ValasztottJegy = 1
        ' Changing the selection resets the count to spend, so a count chosen for one entry never
        ' carries over to another.
        FelhasznalandoJegyek = 0
        Lbl_felhasznalandoJegy.Text = FelhasznalandoJegyek
        Lbl_valasztottJegy.Text = JegyTabla(1, 1)
        Lbl_elerhetoJegy.Text = JegyTabla(1, 2)
        Grp_Felhasznal.Visible = True
        Btn_Ticket1.BackColor = Color.LightGreen
        Btn_Ticket2.BackColor = Color.LightGray
        Btn_Ticket3.BackColor = Color.LightGray
        Btn_Ticket4.BackColor = Color.LightGray
    End Sub

    Private Sub Btn_Ticket2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ticket2.Click
        ValasztottJegy = 2
        FelhasznalandoJegyek = 0
        Lbl_felhasznalandoJegy.Text = FelhasznalandoJegyek
        Lbl_valasztottJegy.Text = JegyTabla(2, 1)
        Lbl_elerhetoJegy.Text = JegyTabla(2, 2)
        Grp_Felhasznal.Visible = True
        Btn_Ticket2.BackColor = Color.LightGreen
        Btn_Ticket1.BackColor = Color.LightGray
        Btn_Ticket3.BackColor = Color.LightGray
        Btn_Ticket4.BackColor = Color.LightGray
    End Sub

    Private Sub Btn_Ticket3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ticket3.Click
        ValasztottJegy = 3
        FelhasznalandoJegyek = 0
        Lbl_felhasznalandoJegy.Text = FelhasznalandoJegyek
        Lbl_valasztottJegy.Text = JegyTabla(3, 1)
        Lbl_elerhetoJegy.Text = JegyTabla(3, 2)
        Grp_Felhasznal.Visible = True
        Btn_Ticket3.BackColor = Color.LightGreen
        Btn_Ticket2.BackColor = Color.LightGray
        Btn_Ticket1.BackColor = Color.LightGray
        Btn_Ticket4.BackColor = Color.LightGray
    End Sub

    Private Sub Btn_Ticket4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ticket4.Click
        ValasztottJegy = 4
        FelhasznalandoJegyek = 0
        Lbl_felhasznalandoJegy.Text = FelhasznalandoJegyek
        Lbl_valasztottJegy.Text = JegyTabla(4, 1)
        Lbl_elerhetoJegy.Text = JegyTabla(4, 2)
        Grp_Felhasznal.Visible = True
        Btn_Ticket4.BackColor = Color.LightGreen
        Btn_Ticket2.BackColor = Color.LightGray
        Btn_Ticket3.BackColor = Color.LightGray
        Btn_Ticket1.BackColor = Color.LightGray
    End Sub

    Private Sub Btn_fel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_fel.Click
        ' fel tikett
        'az egész nap alatt rendelkezésre álló jegyek darabszámáig
        Dim max_tickets As Integer = Lbl_elerhetoJegy.Text
        ' With an available count of 3, repeated clicks go 1, 2, 3 and then stay at 3.
        If max_tickets > FelhasznalandoJegyek Then
            FelhasznalandoJegyek = FelhasznalandoJegyek + 1
        End If
        Lbl_felhasznalandoJegy.Text = FelhasznalandoJegyek
        If FelhasznalandoJegyek > 0 Then
            Btn_Felhasznal.Enabled = True
        Else
            Btn_Felhasznal.Enabled = False
        End If

    End Sub

    Private Sub Btn_Le_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Le.Click
        'le tikett
        'ha léteznek jegyek
        If FelhasznalandoJegyek > 0 Then
            FelhasznalandoJegyek = FelhasznalandoJegyek - 1
        End If
        Lbl_felhasznalandoJegy.Text = FelhasznalandoJegyek
        If FelhasznalandoJegyek > 0 Then
            Btn_Felhasznal.Enabled = True
        Else
            Btn_Felhasznal.Enabled = False
        End If
    End Sub

    Private Sub Btn_Felhasznal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Felhasznal.Click
        ' ha van felhasználandó jegy akkkor csökkenünk kell a sztring és a JegyTabla tömb alapján
        If FelhasznalandoJegyek > 0 Then
            ' The available count is read back from the label set by the ticket button click, not
            ' from JegyTabla.
            Dim elerheto As Integer = Lbl_elerhetoJegy.Text
            ' With 3 available and 2 chosen, the selected row's count becomes 1.
            Dim uj_ertek As Integer = elerheto - FelhasznalandoJegyek

            JegyTabla(ValasztottJegy, 2) = uj_ertek

            TextBox1.Text = ""
            For i As Integer = 1 To Jegyekszama
                ' Every entry is written as type;count followed by "|", so "A;3|B;5|" becomes
                ' "A;1|B;5|" after spending 2 from the first entry.
                TextBox1.Text = TextBox1.Text & JegyTabla(i, 1) & ";" & JegyTabla(i, 2) & "|"
                GLB_TicketsTExt = TextBox1.Text

            Next
            ' itt kell az új tikett sztringet elkészíteni
            ' az eredeti szöveget alakítjuk a beolvasott paraméterek aszerint, hogy változtak az értékek
            TicketHystory = TicketHystory & Now() & "@" & Gepnev & "@mod@" & GLB_TicketsTExt & "$"

            Grp_Felhasznal.Visible = False

            'Transmitting Ticket Change
            QRPrint.Glb_UpdValue4 = GLB_TicketsTExt
            ' The new ticket string and this flag are set on QRPrint before VanQRkod is called.
            QRPrint.Glb_UpdValue4_sending = 1
            QRPrint.glb_QRCode = QRPrint.Glb_QRforDevice
            QRPrint.VanQRkod()

            ' Reloading redraws the buttons with the new counts, hides the adjust group, resets
            ' the counter and adds the new "mod" record to the grid.
            JegyekBetolt()

        End If
    End Sub
End Class
