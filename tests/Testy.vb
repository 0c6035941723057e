Imports System.Globalization
Imports System.IO
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test runs in a new working folder with a new vaha.mdb made from the program's schema, and
' feeds the scale through stubs/vaha.sh.
Public Class Testy
    Implements IDisposable

    ''' <summary>
    ''' A random folder under temp gives each test its own vaha.mdb and port pipes.
    ''' </summary>
    Private ReadOnly slozka As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly okna As New List(Of Form)

    Public Sub New()
        Directory.CreateDirectory(slozka)
        ' The current directory applies to the whole process, and both vaha.mdb from
        ' database.ConnStr and the port files resolve against it, which is why test
        ' parallelization is turned off.
        Directory.SetCurrentDirectory(slozka)
        ' sqlite3's .read runs the schema script from beside the test assembly and creates
        ' vaha.mdb in the new folder.
        Sql(".read '" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "vaha.sql") & "'")
        ' Named pipes COM1 and COM2 serve as the two scale ports.
        Spust("mkfifo", "COM1 COM2").WaitForExit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing every window a test opened lets their screens go before the next test.
        For Each frm In okna
            frm.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Runs one sqlite3 command against vaha.mdb in the test folder and waits for it to finish.
    ''' </summary>
    Private Sub Sql(ByVal prikaz As String)
        Spust("sqlite3", "vaha.mdb """ & prikaz & """").WaitForExit()
    End Sub

    ' Weighings 1 to n, as if saved one after another.
    Private Sub Vazeni(ByVal n As Integer)
        ' The recursive CTE counts i from 1 to n, and row i gets vdata '1;i;' and vsum i + 1; for
        ' example, n = 3 gives '1;1;', '1;2;' and '1;3;'.
        Sql("WITH RECURSIVE c(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM c WHERE i < " & n & ") " &
            "INSERT INTO vazeni (dt, naprav, vdata, vsum, stitek) SELECT '2026-12-16 04:05:06', 2, '1;' || i || ';', i + 1, '' FROM c")
    End Sub

    ''' <summary>
    ''' Keeps the message loop running so that events posted to the UI thread and Timer ticks
    ''' happen, until the condition holds or 20 seconds pass; a timeout is not a failure here, and
    ''' the Assert that follows decides.
    ''' </summary>
    Private Shared Sub Pump(ByVal hotovo As Func(Of Boolean))
        Dim konec As Date = Now.AddSeconds(20)
        While Not hotovo() AndAlso Now < konec
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Private Function Spust(ByVal program As String, ByVal argumenty As String) As Process
        ' UseShellExecute False runs the program directly with the test folder as its working
        ' directory.
        Return Process.Start(New ProcessStartInfo(program, argumenty) With {.UseShellExecute = False, .WorkingDirectory = slozka})
    End Function

    ' The main window as the program starts it.
    Private Function Okno() As Hlavni
        ' Show raises Load, which builds the weighing screen on the stored port.
        Dim frm As New Hlavni
        okna.Add(frm)
        frm.Show()
        Return frm
    End Function

    ' The scale sends the weights on the port; waits until spicky has shown the last one.
    Private Sub Vaz(ByVal s As spicky, ByVal port As Integer, ByVal ParamArray vahy As String())
        ' vaha.sh gets the port number and the weights; it is not waited for, so it writes while
        ' Pump keeps the UI running.
        Spust("sh", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "vaha.sh") & " " & port & " " & String.Join(" ", vahy))
        ' Done when the readout begins with "+<last weight>kg"; for example, the run ending in "0"
        ' waits for "+0kg".
        Pump(Function() s.vaha.Text.StartsWith("+" & vahy.Last & "kg"))
    End Sub

    <Fact>
    Public Sub Start_VahaNaUlozenemPortu_PoNastaveniNaNovem()
        Dim frm = Okno()
        Dim stara = frm.Spicky1
        Assert.Contains(stara, frm.Controls.Cast(Of Control))
        stara.runbutt.PerformClick()
        ' The weights go into COM1, so the port stored by the schema must be 1.
        Vaz(stara, 1, "120")
        Assert.StartsWith("+120kg", stara.vaha.Text)

        ' Nastavení: the dialog gets port 2 and Ulož.
        Dim casovac As New Timer With {.Interval = 100}
        AddHandler casovac.Tick, Sub()
                                     For Each dialog In Application.OpenForms.OfType(Of SetUp).ToList
                                         casovac.Stop()
                                         dialog.comport.Value = 2
                                         dialog.Button1.PerformClick()
                                     Next
                                 End Sub
        casovac.Start()
        ' Returns once the dialog is gone, and by then NovaVaha has replaced Spicky1.
        frm.NastaveniMenu.PerformClick()

        Dim nova = frm.Spicky1
        Assert.True(stara.IsDisposed)
        ' The old screen's port is closed along with it, so ReadLine throws instead of waiting.
        Assert.Throws(Of InvalidOperationException)(Function() stara.SerialPort.ReadLine())
        nova.runbutt.PerformClick()
        Vaz(nova, 2, "340")
        Assert.StartsWith("+340kg", nova.vaha.Text)
    End Sub

    <Fact>
    Public Sub Vazeni_ListekSNapravamiASouctem_UlozenVSeznamu()
        Dim s = Okno().Spicky1
        s.runbutt.PerformClick()
        ' The weights rise and fall twice, to peaks of 2000 and 2500; the asserts expect them
        ' listed as 2500 then 2000, with a total of 4500.
        Vaz(s, 1, "100", "500", "1000", "2000", "1500", "800", "300", "200", "900", "2500", "1200", "400", "0")
        s.runbutt.PerformClick()

        Dim cs = CultureInfo.GetCultureInfo("cs-CZ")
        Dim listek = s.protocol.Text
        ' An axle weight is shown on the ticket in cs-CZ N3 format, padded to 17 characters.
        Assert.True(listek.IndexOf(2500.0.ToString("N3", cs).PadLeft(17)) < listek.IndexOf(2000.0.ToString("N3", cs).PadLeft(17)))
        Assert.Contains("Celkem:" & 4500.0.ToString("N3", cs).PadLeft(10), listek)
        ' Single also checks that exactly one weighing was saved.
        Dim radek = s.ListView1.Items.Cast(Of ListViewItem).Single
        Assert.Equal("2500;2000;", radek.SubItems(3).Text)
        Assert.Equal("4500", radek.SubItems(4).Text)

        ' The next vehicle gives one peak, with a fraction, for two axles.
        s.runbutt.PerformClick()
        ' A single peak of 1250.5; the list stores it with the cs-CZ decimal comma, as "1250,5;".
        Vaz(s, 1, "100", "1250.5", "300", "50")
        s.runbutt.PerformClick()
        Assert.Contains("Celkem:" & 1250.5.ToString("N3", cs).PadLeft(10), s.protocol.Text)
        Assert.Equal(1250.5.ToString(cs) & ";", s.ListView1.Items(0).SubItems(3).Text)

        ' A port that is not open: the run starts all the same.
        s.SerialPort.Close()
        ' The button switching to Ukončit shows that the run began even with the port closed.
        s.runbutt.PerformClick()
        Assert.Equal("Ukončit", s.runbutt.Text)
    End Sub

    <Fact>
    Public Sub Seznam_UkazeNejnovejsich100()
        ' With 105 rows, the screen's list keeps only 100, from id 105 down to 6.
        Vazeni(105)
        Dim s = Okno().Spicky1
        Assert.Equal(100, s.ListView1.Items.Count)
        Assert.Equal("105", s.ListView1.Items(0).Text)
        Assert.Equal("6", s.ListView1.Items(99).Text)
    End Sub

    <Fact>
    Public Sub Prehled_UkazeVsechnaVazeniOdNejnovejsiho()
        Vazeni(105)
        ' The window is opened on its own, and its Load lists all 105 rows.
        Dim frm As New prehled
        okna.Add(frm)
        frm.Show()
        Assert.Equal(105, frm.ListView1.Items.Count)
        Assert.Equal("105", frm.ListView1.Items(0).Text)
        Assert.Equal("1;105;", frm.ListView1.Items(0).SubItems(3).Text)
        Assert.Equal("1", frm.ListView1.Items(104).Text)
    End Sub

    <Fact>
    Public Sub PocetNaprav_ZustavaMezi2A99()
        Dim s = Okno().Spicky1
        ' The count does not go below 2, and 100 clicks up stop at 99.
        s.minus.PerformClick()
        Assert.Equal("2", s.pocetnaprav.Text)
        For i As Integer = 1 To 100
            s.plus.PerformClick()
        Next
        Assert.Equal("99", s.pocetnaprav.Text)
        s.minus.PerformClick()
        Assert.Equal("98", s.pocetnaprav.Text)
    End Sub

    <Fact>
    Public Sub Tisk_ListekPoStrankachNaPdf()
        Dim s = Okno().Spicky1
        ' 150 lines are enough to need more than one page.
        s.protocol.Text = String.Join(vbCrLf, Enumerable.Range(1, 150).Select(Function(i) "radek " & i))
        Dim stranky As Integer = 0
        ' Counts the PrintPage calls, that is, the pages rendered.
        AddHandler s.PrintUcet.PrintPage, Sub(o, e) stranky += 1
        ' cups-pdf writes the job into ~/PDF.
        Dim pdf As New DirectoryInfo(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF"))
        Dim pred As Date = Now
        s.PrintUcet.Print()
        Assert.True(stranky > 1)
        Dim obsah As String = ""
        Pump(Function()
                 pdf.Refresh()
                 ' Only a PDF written since printing began counts, with one second of slack for
                 ' file-time rounding.
                 Dim soubor = If(pdf.Exists, pdf.GetFiles("*.pdf").FirstOrDefault(Function(f) f.LastWriteTime >= pred.AddSeconds(-1)), Nothing)
                 If soubor IsNot Nothing Then obsah = File.ReadAllText(soubor.FullName)
                 ' The file may still be growing; %%EOF marks it as complete.
                 Return obsah.Contains("%%EOF")
             End Function)
        ' The page count in the PDF must equal the pages that were printed.
        Assert.Contains("/Count " & stranky, obsah)
    End Sub

    <Fact>
    Public Sub Nastaveni_UkazeUlozeneAUlozVsechnyTri()
        ' setKonf only updates, so these names must already exist as rows from the schema.
        Konfigurace.setKonf("firma", "Pila s.r.o.")
        Konfigurace.setKonf("adresa", "Lesní 1")
        Konfigurace.setKonf("ComPort", "7")
        Dim frm As New SetUp
        okna.Add(frm)
        frm.Show()
        Assert.Equal("Pila s.r.o.", frm.cFIRMA.Text)
        Assert.Equal("Lesní 1", frm.cADRESA.Text)
        ' Value is a Decimal, so the stored "7" is compared as 7D.
        Assert.Equal(7D, frm.comport.Value)

        frm.cFIRMA.Text = "Statek"
        frm.cADRESA.Text = "Polní 2"
        frm.comport.Value = 9
        frm.Button1.PerformClick()
        ' Ulož disposes SetUp once every value is written.
        Assert.True(frm.IsDisposed)
        Assert.Equal("Statek", Konfigurace.getKonf("firma"))
        Assert.Equal("Polní 2", Konfigurace.getKonf("adresa"))
        Assert.Equal("9", Konfigurace.getKonf("ComPort"))
    End Sub

    <Fact>
    Public Sub Nastaveni_BezRadkuNezavre_OstatniZapise()
        ' Without the adresa row, setKonf gives False for it and the dialog stays open, while
        ' firma is still written.
        Sql("DELETE FROM konfigurace WHERE name = 'adresa'")
        Assert.Equal("", Konfigurace.getKonf("adresa"))
        Dim frm As New SetUp
        okna.Add(frm)
        frm.Show()
        frm.cFIRMA.Text = "Statek"
        frm.Button1.PerformClick()
        Assert.False(frm.IsDisposed)
        Assert.Equal("Statek", Konfigurace.getKonf("firma"))
    End Sub

End Class
