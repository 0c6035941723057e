' Reads weight readings from a serial scale, finds the peaks in them, and turns those peaks into a
' weighing ticket that is saved, listed and printed. While a run is active, DataReceivedHandler
' reads each line from the port and hands it to upVaha on the UI thread. upVaha parses the line
' and appends the reading to arrVahy. Stopping the run through runbutt scans arrVahy for local
' maxima into tops and sums the last peaks matching the axle count. It then writes the ticket into
' protocol and passes it to SaveData, which inserts a row and reloads the list through LoadData.
' Printing pages the protocol text through myReader, which PrintUcet_BeginPrint must create before
' PrintUcet_PrintPage runs.
Imports System.IO.Ports
Imports System.Data.OleDb

Public Class spicky
    Inherits UserControl
    ''' <summary>
    ''' The port is created and opened in the constructor. It stays Nothing when the constructor
    ''' exits early because of an invalid port number.
    ''' </summary>
    Friend WithEvents SerialPort As System.IO.Ports.SerialPort

    Dim ComVaha As Integer = 3
    Dim PortNo As Integer = 0
    ''' <summary>
    ''' Last reading accepted by upVaha. A new reading equal to it is dropped, so no two
    ''' neighbouring entries in arrVahy are equal.
    ''' </summary>
    Dim LastVal As Double = 0
    ''' <summary>
    ''' Accepted readings of the current run, in arrival order. The list is replaced when a run
    ''' starts and again after a ticket is built.
    ''' </summary>
    Dim arrVahy As New ArrayList
    ''' <summary>
    ''' Created by PrintUcet_BeginPrint and consumed line by line across PrintPage calls, so each
    ''' page continues where the previous one stopped.
    ''' </summary>
    Dim myReader As System.IO.StringReader
    ''' <summary>
    ''' During the scan this holds the reading at the current index once the neighbour test passes.
    ''' The value -1 applies only before the first scan sets it.
    ''' </summary>
    Dim mt1 As Double = -1
    Dim mt2, mt3 As Double
    Dim ml1, ml2, ml3 As Integer
    ''' <summary>
    ''' Peaks accepted by the scan, in the order of their position in arrVahy.
    ''' </summary>
    Dim tops As New ArrayList()

    Public Sub New(ByVal comPort As Integer)
        ' Zero or negative port numbers show a message, dispose the control and leave before
        ' InitializeComponent runs or any port is created.
        If comPort <= 0 Then
            MsgBox("Nebyl zadán povinný parametr.", MsgBoxStyle.Critical, "Váha")
            Me.Dispose()
            Exit Sub
        End If
        Me.InitializeComponent()
        Me.PortNo = comPort
        ' --- Přímé napojení ----
        Me.SerialPort = New SerialPort("COM" & Me.PortNo)
        Me.SerialPort.BaudRate = 9600
        Me.SerialPort.StopBits = StopBits.One
        Me.SerialPort.Parity = Parity.None
        Me.SerialPort.Handshake = Handshake.None
        ' Bounds how long ReadLine in DataReceivedHandler waits for a line end.
        Me.SerialPort.ReadTimeout = 3000
        ' ---
        AddHandler Me.SerialPort.DataReceived, AddressOf Me.DataReceivedHandler
        AddHandler Me.Disposed, AddressOf Me.ClosePort
        ' A failed open is only reported. The control still appears, but with a closed port
        ' DataReceived does not fire and no readings arrive.
        Try
            Me.SerialPort.Open()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Chyba")
        End Try
    End Sub


    Private Sub spicky_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

    ''' <summary>
    ''' Fills ListView1 with the newest 100 rows, highest id first. Columns are read by position: 0
    ''' and 2 as Int32, 1 as DateTime, 3 as String, 4 as Double. A different type or a null value
    ''' raises an exception, which is shown in a message box.
    ''' </summary>
    Private Sub LoadData()
        Dim conn As New OleDbConnection(database.ConnStr)
        Dim comm As New OleDbCommand("Select top 100 * FROM vazeni order by id desc", conn)
        Dim myResultSet As OleDbDataReader
        Dim myA As New ArrayList
        Dim lvitems As ListViewItem
        Try
            conn.Open()
            Try
                myResultSet = comm.ExecuteReader 'Select Data
                While myResultSet.Read
                    Dim ites(4) As String
                    ites(0) = myResultSet.GetInt32(0).ToString
                    ites(1) = myResultSet.GetDateTime(1).ToString
                    ites(2) = myResultSet.GetInt32(2).ToString
                    ites(3) = myResultSet.GetString(3)
                    ites(4) = myResultSet.GetDouble(4).ToString
                    lvitems = New ListViewItem(ites)
                    myA.Add(lvitems)
                End While

                ' The list is cleared only after every row has been read, so a failure while
                ' reading leaves the previous items in place.
                ListView1.Items.Clear()
                ListView1.BeginUpdate()
                ListView1.Items.AddRange(myA.ToArray(GetType(ListViewItem)))
                ListView1.EndUpdate()

                myResultSet.Close()
            Catch ex As Exception
                MsgBox(ex.Message & vbCr & vbCr & Environment.StackTrace, MsgBoxStyle.Critical, "Chyba")
            End Try
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message & vbCr & vbCr & Environment.StackTrace, MsgBoxStyle.Critical, "Chyba")
        End Try
    End Sub


    Private Sub SaveData(ByVal pocetn As Integer, ByVal data As String, ByVal celkem As Double, ByVal stitek As String)
        Dim insertCommand As String
        Dim conn As OleDbConnection = Nothing
        Dim comm As OleDbCommand
        Dim rowsAffected As Integer

        ' The date, axle count and total are written into the SQL text. The two string values go
        ' in as parameters.
        insertCommand = "INSERT INTO vazeni (dt, naprav, vdata, vsum, stitek) VALUES ("

        ' Builds a #-delimited date literal from the current local time, with components not
        ' zero-padded.
        insertCommand &= "#" & Now.Year & "-" & Now.Month & "-" & Now.Day & " " & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "#, "
        insertCommand &= pocetn & ", "
        ' OleDb binds ? placeholders by position, not by name. The AddWithValue calls below must
        ' therefore stay in the same order as the ? marks: vdata first, then stitek.
        insertCommand &= "?, "
        ' Removes spaces and turns a decimal comma into a point so the literal is valid SQL, for
        ' example 9,5 becomes 9.5.
        insertCommand &= "" & celkem.ToString.Replace(" ", "").Replace(",", ".") & ", "
        insertCommand &= "?)"

        Try
            conn = New OleDbConnection(database.ConnStr)
            conn.Open()
            comm = New OleDbCommand(insertCommand, conn)
            comm.Parameters.AddWithValue("@vdata", data)
            comm.Parameters.AddWithValue("@stitek", stitek)
            rowsAffected = comm.ExecuteNonQuery

        Catch ex As Exception
            MsgBox(ex.Message & vbCr & vbCr & Environment.StackTrace, MsgBoxStyle.Critical, "Chyba")
        Finally
            If conn IsNot Nothing Then
                conn.Close()
                conn.Dispose()
            End If
        End Try

        ' Runs after the Finally block even when the insert failed, so the list is refreshed from
        ' the database either way.
        LoadData()

    End Sub

    Private Sub minus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles minus.Click
        '-
        Dim pc As Integer = CInt(pocetnaprav.Text)
        If pc > 2 Then
            pc = pc - 1
            pocetnaprav.Text = pc
        End If

    End Sub

    Private Sub plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles plus.Click
        '+
        Dim pc As Integer = CInt(pocetnaprav.Text)
        If pc < 99 Then
            pc = pc + 1
            pocetnaprav.Text = pc
        End If

    End Sub

    ''' <summary>
    ''' True while a run is active. upVaha discards every reading while this is False, and that
    ''' applies to the file replay in Button2_Click as well.
    ''' </summary>
    Dim readData As Boolean = False
    Private Sub runbutt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles runbutt.Click
        If readData = False Then
            runbutt.Text = "Ukončit"
            runbutt.BackColor = Color.Coral
            protocol.Text = ""
            plus.Enabled = False
            minus.Enabled = False

            ' Fresh lists mean the scan at the end sees only this run's readings.
            arrVahy = New ArrayList
            tops = New ArrayList

            ' Discards bytes buffered before the start, so they never enter arrVahy. A port that
            ' failed to open has nothing to discard.
            If SerialPort.IsOpen Then SerialPort.DiscardInBuffer()
            readData = True
        Else
            runbutt.Text = "Spustit vážení"
            runbutt.BackColor = Color.PaleGreen
            plus.Enabled = True
            minus.Enabled = True
            Try
                ' A short timeout makes a ReadLine still waiting in DataReceivedHandler return
                ' quickly. Its timeout exception is swallowed there.
                SerialPort.ReadTimeout = 10
                SerialPort.DiscardInBuffer()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            ' From here upVaha ignores incoming lines, so arrVahy no longer changes during the
            ' scan below.
            readData = False


            If arrVahy.Count > 0 Then
                Dim opust As Boolean = True
                ' Indexes 1 to Count-2 are tested. The first and last readings only serve as
                ' neighbours. Example with readings 1, 5, 3, 4, 2: index 1 (5) is above both
                ' neighbours and kept. Index 2 (3) is a dip. Index 3 (4) is above 3 and 2, and its
                ' look-back finds no equal value. So tops becomes 5, 4.
                For i As Integer = 0 To arrVahy.Count
                    If i = 0 Then
                        ml1 = arrVahy(i)
                        ml2 = arrVahy(i)
                        mt1 = arrVahy(i)
                        mt2 = arrVahy(i)
                    Else
                        If i < arrVahy.Count - 1 Then
                            ' Skips an index whose two neighbours both equal the value kept from
                            ' the previous step.
                            If Not (arrVahy(i - 1) = mt1 And arrVahy(i + 1) = mt1) Then
                                mt1 = arrVahy(i)

                                If i < arrVahy.Count - 1 Then
                                    ' Records a dip between higher neighbours in ml1, moving the
                                    ' previous dip into ml2. Both are Integer, so the reading is
                                    ' rounded.
                                    If arrVahy(i - 1) > mt1 And arrVahy(i + 1) > mt1 Then
                                        ml2 = ml1
                                        ml1 = arrVahy(i)
                                    End If
                                End If

                                If arrVahy(i) > mt1 Then
                                    mt2 = mt1
                                    mt1 = arrVahy(i)
                                End If


                                If i < arrVahy.Count - 1 Then
                                    ' A candidate peak is a reading higher than both of its
                                    ' immediate neighbours.
                                    If arrVahy(i - 1) < mt1 And arrVahy(i + 1) < mt1 Then

                                        ' Rejects the candidate if any of the next five readings
                                        ' is higher. Positions at or past the last index are not
                                        ' checked.
                                        For z2 As Integer = 1 To 5
                                            If (i + z2) < (arrVahy.Count - 1) Then
                                                If arrVahy(i + z2) > mt1 Then
                                                    opust = False
                                                End If
                                            End If
                                        Next

                                        ' Rejects the candidate if any of the previous five
                                        ' readings equals it. Index 0 is not checked.
                                        For z2 As Integer = 1 To 5
                                            If (i - z2) > 0 Then
                                                If arrVahy(i - z2) = mt1 Then
                                                    opust = False
                                                End If
                                            End If
                                        Next

                                        If opust Then
                                            ' tops is cleared at the start of each run, so it
                                            ' holds this weighing's peaks only.
                                            tops.Add(mt1)
                                        End If
                                        ' Resets the flag so a rejection does not carry over to
                                        ' the next candidate.
                                        opust = True
                                    End If
                                End If


                            End If
                        End If


                    End If
                Next

                arrVahy.Sort()

                Dim celkem As Double = 0
                Dim sprotok As String = ""
                Dim sdata As String = ""

                sprotok = "Vážní lístek" & vbCrLf
                sprotok &= "Datum: " & Now.Day.ToString.PadLeft(2, "0"c) & "." & Now.Month.ToString.PadLeft(2, "0"c) & "." & Now.Year & vbCr
                sprotok &= "Čas: " & Now.Hour.ToString.PadLeft(2, "0"c) & ":" & Now.Minute.ToString.PadLeft(2, "0"c) & vbCrLf
                sprotok &= "Počet náprav: " & Me.pocetnaprav.Text & vbCrLf & vbCrLf

                ' Takes the last onp peaks, newest first. With tops 5, 4 and two axles, i runs 1
                ' then 0, listing 4 and 5 with a total of 9. With three axles, i = -1 is skipped,
                ' so only two peaks appear.
                Dim onp As Integer = pocetnaprav.Text
                For i As Integer = (tops.Count - 1) To (tops.Count - onp) Step -1
                    If i >= 0 Then
                        ' Each peak is printed with three decimals in Czech formatting, padded to
                        ' 17 characters. Printing in Lucida Console keeps the columns aligned.
                        sprotok &= (CDbl(tops(i))).ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("cs-CZ")).PadLeft(17) & vbCrLf
                        ' The peaks are joined with semicolons, each written with the current
                        ' culture's default number format.
                        sdata &= tops(i) & ";"
                        celkem += Double.Parse(tops(i))
                    End If
                Next
                sprotok &= vbCrLf & "Celkem:" & celkem.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("cs-CZ")).PadLeft(10) & vbCrLf & vbCrLf

                protocol.Text = sprotok
                ' The ticket text itself is stored as stitek, so the saved row keeps the ticket as
                ' it was shown.
                SaveData(pocetnaprav.Text, sdata, celkem, sprotok)

                ' With autoPrint checked, the print dialog opens at once. The ticket prints only
                ' if the user confirms.
                If Me.autoPrint.Checked Then
                    Dim MsgRes As DialogResult
                    MsgRes = PrintDialogU.ShowDialog
                    If MsgRes = DialogResult.OK Then PrintUcet.Print()
                End If

                sprotok = ""
                arrVahy = New ArrayList

                celkem = 0
            End If
        End If


    End Sub


    Private Sub ClosePort()
        SerialPort.Close()

    End Sub

    ''' <summary>
    ''' SerialPort raises DataReceived on a thread other than the UI thread, so the line is passed
    ''' on through Invoke. Any exception, including a ReadLine timeout, is swallowed and that line
    ''' is lost.
    ''' </summary>
    Private Sub DataReceivedHandler(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)
        'get current COM object
        Dim sp = CType(sender, SerialPort)
        Dim varString As String
        Try
            varString = sp.ReadLine

            Me.Invoke(New VahaDelegate(AddressOf upVaha), New Object() {varString})
        Catch ex As Exception
        End Try
    End Sub

    Public Delegate Sub VahaDelegate(ByVal str As String)
    ''' <summary>
    ''' Accepts only comma-separated lines with exactly four fields. The fourth field is shown
    ''' unchanged in vaha, then cleaned and parsed; for example, " 12.340kg" becomes "12.340", then
    ''' "12,340".
    ''' </summary>
    Private Sub upVaha(ByVal pvaha As String)
        If readData = True Then
            Dim xx As String() = pvaha.Split(",")
            If xx.Length = 4 Then
                Dim y As String = xx(3)
                vaha.Text = y
                Dim val As Double = 0
                Try


                    y = RemoveAlphaChars(y)
                    ' Points become commas before parsing with the current culture, which reads
                    ' them as decimals in a culture that uses a decimal comma.
                    val = Double.Parse(y.Replace(".", ","))
                    ' Zero readings and repeats of the last accepted value are dropped.
                    ' Unparseable values are skipped silently.
                    If Not val = 0 Then
                        If Not LastVal = val Then
                            LastVal = val
                            arrVahy.Add(val)
                        End If
                    End If
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uppercases the string and strips spaces, commas and the letters A to Z. Digits, points and
    ''' signs remain.
    ''' </summary>
    Private Function RemoveAlphaChars(ByVal str As String) As String
        RemoveAlphaChars = str.ToUpper
        RemoveAlphaChars = RemoveAlphaChars.Replace(" ", "")
        RemoveAlphaChars = RemoveAlphaChars.Replace(",", "")

        Dim i As Integer
        ' Codes 65 to 90 are the letters A to Z. After ToUpper, this removes every Latin letter.
        For i = 65 To 90
            RemoveAlphaChars = RemoveAlphaChars.Replace(Chr(i), "")
        Next i
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '- print
        Dim MsgRes As DialogResult


        MsgRes = PrintDialogU.ShowDialog
        If MsgRes = DialogResult.OK Then PrintUcet.Print()
    End Sub

    Private Sub PrintUcet_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintUcet.BeginPrint
        myReader = New System.IO.StringReader(Me.protocol.Text)
    End Sub

    Private Sub PrintUcet_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs) Handles PrintUcet.PrintPage
        Dim yPos As Single = 0
        Dim topMargin As Single = ev.MarginBounds.Top
        Dim leftMargin As Single = ev.MarginBounds.Left
        Dim line As String = Nothing
        Dim printFont As Font = New Font("Lucida Console", 10)
        Dim heightUsed As Integer
        ' Text starts at the top-left of the printable area, but the page height is still limited
        ' by MarginBounds.Height.
        leftMargin = 0
        topMargin = 0
        Dim count As Integer

        ' Print each line of the file.
        While True

            line = myReader.ReadLine()
            If line Is Nothing Then
                Exit While
            End If
            yPos = topMargin + (count * printFont.GetHeight(ev.Graphics))

            ev.Graphics.DrawString(line, printFont, System.Drawing.Brushes.Black, leftMargin, yPos)
            heightUsed = heightUsed + printFont.GetHeight(ev.Graphics)
            count = count + 1

            ' Stops the page once one more line would no longer fit in the margin height.
            If (ev.MarginBounds.Height < heightUsed + printFont.GetHeight(ev.Graphics)) Then
                Exit While
            End If
        End While
        printFont.Dispose()

        ' A page that stopped before the reader ran out asks for another. myReader keeps its
        ' position, so the next PrintPage call carries on from there.
        If (line IsNot Nothing) Then
            ev.HasMorePages = True
        Else
            ev.HasMorePages = False
        End If
    End Sub


    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Opens the prehled form modally, so this control waits until the form is closed.
        Dim frm As New prehled
        frm.ShowDialog()

    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim objReader As System.IO.StreamReader
        ' Replays stored scale output from a text file through upVaha and then builds a ticket
        ' with the same peak scan as runbutt_Click.
        objReader = My.Computer.FileSystem.OpenTextFileReader("1-1.txt")

        arrVahy = New ArrayList
        tops = New ArrayList

        Dim receivedString As String
        Try
            Do
                receivedString = objReader.ReadLine()
                If Not receivedString Is Nothing Then
                    ' Only the part after the first '>' is passed to upVaha. A line without '>'
                    ' raises an exception out of this handler once Finally has closed the file.
                    Dim xx As String() = receivedString.Split(">")
                    upVaha(xx(1))
                End If
            Loop While Not receivedString Is Nothing

        Finally
            objReader.Close()
        End Try



        If arrVahy.Count > 0 Then
            Dim opust As Boolean = True
            For i As Integer = 0 To arrVahy.Count
                If i = 0 Then
                    ml1 = arrVahy(i)
                    ml2 = arrVahy(i)
                    mt1 = arrVahy(i)
                    mt2 = arrVahy(i)
                Else
                    If i < arrVahy.Count - 1 Then
                        If Not (arrVahy(i - 1) = mt1 And arrVahy(i + 1) = mt1) Then
                            mt1 = arrVahy(i)

                            If i < arrVahy.Count - 1 Then
                                If arrVahy(i - 1) > mt1 And arrVahy(i + 1) > mt1 Then
                                    ml2 = ml1
                                    ml1 = arrVahy(i)
                                End If
                            End If

                            If arrVahy(i) > mt1 Then
                                mt2 = mt1
                                mt1 = arrVahy(i)
                            End If


                            If i < arrVahy.Count - 1 Then
                                If arrVahy(i - 1) < mt1 And arrVahy(i + 1) < mt1 Then

                                    For z2 As Integer = 1 To 5
                                        If (i + z2) < (arrVahy.Count - 1) Then
                                            If arrVahy(i + z2) > mt1 Then
                                                opust = False
                                            End If
                                        End If
                                    Next

                                    For z2 As Integer = 1 To 5
                                        If (i - z2) > 0 Then
                                            If arrVahy(i - z2) = mt1 Then
                                                opust = False
                                            End If
                                        End If
                                    Next

                                    If opust Then
                                        tops.Add(mt1)
                                    End If
                                    opust = True
                                End If
                            End If


                        End If
                    End If


                End If
            Next

            arrVahy.Sort()

            Dim celkem As Double = 0
            Dim sprotok As String = ""
            Dim sdata As String = ""

            sprotok = "Vážní lístek" & vbCrLf
            sprotok &= "Datum: " & Now.Day.ToString.PadLeft(2, "0"c) & "." & Now.Month.ToString.PadLeft(2, "0"c) & "." & Now.Year & vbCr
            sprotok &= "Čas: " & Now.Hour.ToString.PadLeft(2, "0"c) & ":" & Now.Minute.ToString.PadLeft(2, "0"c) & vbCrLf
            sprotok &= "Počet náprav: " & Me.pocetnaprav.Text & vbCrLf & vbCrLf

            Dim onp As Integer = pocetnaprav.Text
            For i As Integer = (tops.Count - 1) To (tops.Count - onp) Step -1
                If i >= 0 Then
                    sprotok &= (CDbl(tops(i))).ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("cs-CZ")).PadLeft(17) & vbCrLf
                    sdata &= tops(i) & ";"
                    celkem += Double.Parse(tops(i))
                End If
            Next
            sprotok &= vbCrLf & "Celkem:" & celkem.ToString("N3", System.Globalization.CultureInfo.CreateSpecificCulture("cs-CZ")).PadLeft(10) & vbCrLf & vbCrLf

            protocol.Text = sprotok
            SaveData(pocetnaprav.Text, sdata, celkem, sprotok)

            If Me.autoPrint.Checked Then
                Dim MsgRes As DialogResult
                MsgRes = PrintDialogU.ShowDialog
                If MsgRes = DialogResult.OK Then PrintUcet.Print()
            End If

            sprotok = ""
            arrVahy = New ArrayList

            celkem = 0
        End If

    End Sub
End Class
