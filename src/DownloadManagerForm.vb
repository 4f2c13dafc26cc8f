' Lets the user type an http address, check it, and then either download the named file into a
' chosen folder or only fetch its reported size, with optional logging and a ten-slot favorites
' list. ValidateAddress fills the shared fields fadres and yenilog. Each download handler clears
' them before calling it, reads them right after, and clears them again when it finishes, so an
' empty fadres after the call means the check failed. Panels are swapped by moving and showing
' them relative to Panel1, and MenuItem1's caption (Exit, Main Menu or Back) tells its click
' handler which view it is leaving. The favorites list fliste is saved to and loaded from
' favorites.txt, always as slots 0 through 9.
Partial Public Class DownloadManagerForm

#Region "win api declarations"
#Region " pinvoke for sendkeys "
    'send key down message
    Declare Sub KeybdEvent Lib "coredll.dll" Alias "keybd_event" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Long, ByVal dwExtraInfo As Long)
    'key cons
    Private Const VK_LEFT As Integer = &H25
    Private Const VK_RETURN As Integer = &HD   'enter
    Private Const VK_TAB As Integer = &H9
    Private Const VK_KEY_C As Integer = &H43
    Private Const VK_KEY_D As Integer = &H44
    Private Const VK_KEY_I As Integer = &H49
    ''' <summary>
    ''' KEYEVENTF_KEYUP is the keybd_event dwFlags bit that marks the call as a key release; a key
    ''' press sent without a matching release leaves the key held down.
    ''' </summary>
    Private Const KEYEVENTF_KEYUP As Integer = &H2

#End Region
#Region "api falan"
    ''' <summary>
    ''' Two overloads of the same coredll export, and VB picks one by argument type: the String form
    ''' takes a file name or alias, and the Byte-array form lets a sound held in memory be passed
    ''' together with SND_MEMORY.
    ''' </summary>
    Declare Function PlaySound Lib "CoreDll.dll" (ByVal szSound As String, ByVal hMod As IntPtr, ByVal flags As Integer) As Integer
    Declare Function PlaySound Lib "CoreDll.dll" (ByVal szSound() As Byte, ByVal hMod As IntPtr, ByVal flags As Integer) As Integer
    ''' <summary>
    ''' Flag values for PlaySound, meant to be combined with Or. SND_SYNC is zero, so a call that
    ''' sets only SND_FILENAME plays synchronously and blocks until the sound ends.
    ''' </summary>
    Private Enum OptionFlags
        SND_SYNC = &H0
        SND_ASYNC = &H1
        SND_NODEFAULT = &H2
        SND_MEMORY = &H4
        SND_LOOP = &H8
        SND_NOSTOP = &H10
        SND_NOWAIT = &H2000
        SND_ALIAS = &H10000
        SND_ALIAS_ID = &H110000
        SND_FILENAME = &H20000
        SND_RESOURCE = &H40004
    End Enum
#End Region

#End Region

#Region "download management declarations"
    ''' <summary>
    ''' Request, response, network stream and output file stream for the download handler. They are
    ''' fields, so the stream closes after the try block can still reach them.
    ''' </summary>
    Dim Requests As Net.WebRequest
    Dim Response As Net.WebResponse
    Dim Stre As IO.Stream
    Dim DosyaYol As String
    Dim Dosya As IO.Stream
    ''' <summary>
    ''' An upper bound of 1023 gives exactly 1024 bytes, which matches the count passed to
    ''' Stre.Read.
    ''' </summary>
    Dim Bayt(1023) As Byte
    Dim Okunan As Integer
    ''' <summary>
    ''' Holds the response ContentLength. A server that sends no length gives -1, so the progress
    ''' update only runs when this is positive.
    ''' </summary>
    Dim BildirimSayısı As Integer
    ''' <summary>
    ''' Shared, so every instance of the form sees the same value. fadres is the checked address,
    ''' and yenilog is the full path the file is written to.
    ''' </summary>
    Private Shared fadres As String
    Private Shared yenilog As String
    ''' <summary>
    ''' The folder picked in DirectoryComboBox. The download handler puts it in front of the file
    ''' name to build yenilog.
    ''' </summary>
    Private Shared birs As String
    Private Shared favlistetitle As String
    ''' <summary>
    ''' Request and response used only by the size lookup, which reads headers and never the body.
    ''' </summary>
    Dim HttpIstek As Net.HttpWebRequest
    Dim Yanit As Net.HttpWebResponse
    Dim Hafıza As IO.Stream
    Dim Bayt2(999) As Byte
    Dim Okunan2 As Integer
    Dim boyut As Integer
    Dim Bildirim As Integer
    ''' <summary>
    ''' 1 while Panel1 was opened through MenuItem21, 0 otherwise. The Exit branch of MenuItem1
    ''' reads it to choose between hiding Panel1 and quitting.
    ''' </summary>
    Dim TurnMenu As Integer
    ''' <summary>
    ''' 0 after a download and 1 after a size lookup. loglastir uses it to choose between writing
    ''' strdosya and writing strboyut.
    ''' </summary>
    Dim Bildirim2 As Integer
    Dim fmax As Integer
    Dim izinal As String
    ''' <summary>
    ''' The executable's folder with a trailing backslash, set by sayilariedir and used as the
    ''' prefix for the log and sound paths.
    ''' </summary>
    Dim sayi As String
    ''' <summary>
    ''' Temporarily holds the extension while ValidateAddress checks it, and afterwards holds the
    ''' file name taken from the address.
    ''' </summary>
    Dim liste As String
    Dim strdosya As String
    Dim kayitorg As String
    Dim strboyut As String
    Dim fayl As Boolean = False
    Dim bayat As Decimal
    Dim kbt As Double
    ''' <summary>
    ''' Full path of the log file, fixed once at load time.
    ''' </summary>
    Dim kayit As String
    Dim kbdeger As Integer
    Dim deger As Integer
#End Region

#Region "win sound player vars"
    Private byteData() As Byte
    ''' <summary>
    ''' The path that PlayWaveFile hands to PlaySound; each caller sets it just before the call.
    ''' </summary>
    Private yol As String
#End Region

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Sets the start state: panels and the folder picker are hidden, the executable folder is
    ''' added as a folder choice, and the log and favorites locations are fixed.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DownloadPanel.Enabled = False
        TurnMenu = 0

        Panel1.Visible = False
        DirectoryComboBox.Visible = False
        sayilariedir()
        DirectoryComboBox.Items.Add(sayi)
        ' Setting the index raises ComboBox1_SelectedIndexChanged, which is what first sets birs.
        ' It needs at least five items in the list, so the designer must already supply four
        ' before the Add above.
        DirectoryComboBox.SelectedIndex = 4
        kayit = sayi + "dmanagersp_log.txt"
        ' The favorites file always lives beside the executable; later folder choices in the combo
        ' do not move it.
        DosyaYol = sayi
        Me.Focus()
        Me.Refresh()
        sesligicir()
    End Sub


    ''' <summary>
    ''' Download flow: check the address, confirm, open the response, ask before overwriting, copy
    ''' the body into the file 1024 bytes at a time, report the size, log it if enabled, then reset
    ''' the shared state.
    ''' </summary>
    Private Sub MenuItem2_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' Cleared before ValidateAddress so a failed check leaves fadres as Nothing, and in a VB
        ' string comparison Nothing equals "".
        fadres = Nothing
        yenilog = Nothing
        DirectoryComboBox.Visible = False
        fmax = 1
        PButon()

        ValidateAddress()
        If fadres = "" Then
            MsgBox("Please type again..", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical, "DManagerSP")
            Exit Sub
        End If
        ' Replaces the executable-folder path that ValidateAddress built, so the combo choice
        ' decides where the file goes. For an address ending in /dir/song.mp3, liste is "song.mp3"
        ' and yenilog becomes birs followed by song.mp3. For that to work, birs must end with a
        ' path separator, as the folder added in Form1_Load does.
        yenilog = birs + liste
        TextBox1.Visible = False


        Dim mesaj As String = "" _
   & fadres & " adress " & Chr(13) & "would be saved as " & yenilog & Chr(13) & "continue ?"

        Select Case MsgBox(mesaj, MsgBoxStyle.YesNo, "DManagerSP")
            Case MsgBoxResult.No
                fadres = Nothing
                yenilog = Nothing
                TextBox1.Visible = True
                HideDownloadPanel()
                Exit Select

            Case MsgBoxResult.Yes

                DirectoryComboBox.Visible = False
                TextBox1.Visible = False
                ShowDownloadPanel()

                yadres.Text = fadres
                durumyaz.Text = "preparing for download.."
                Me.Refresh()
                Me.Focus()

                TextBox1.Visible = False

                Try
                    Requests = Net.WebRequest.Create(fadres)
                    Response = Requests.GetResponse
                    Stre = Response.GetResponseStream
                    'dosya büyüklüğünü saklıyoruz 
                    BildirimSayısı = Response.ContentLength
                    ProgressBar1.Value = 0

                    ' If the user declines to overwrite, the stream is closed and the panel hidden
                    ' before any file is created, so the existing file stays untouched.
                    If IO.File.Exists(yenilog) Then
                        If MsgBox("Fuile exists ,overwrite  ?", MsgBoxStyle.YesNo, "DManagerSP") = MsgBoxResult.Yes Then

                        Else
                            Me.Refresh()
                            fadres = Nothing
                            yenilog = Nothing

                            Stre.Flush()
                            Stre.Close()
                            Stre = Nothing

                            TextBox1.Visible = True
                            HideDownloadPanel()
                            Exit Sub
                        End If

                    End If
                    Me.Refresh()
                    Me.Focus()
                    'dosyaya yazdıralım    
                    Dosya = System.IO.File.Create(yenilog)
                    ProgressBar1.Visible = True
                    ' Kept as Long so toplamOkunan * 100 cannot overflow an Integer on large
                    ' files. For a 524288-byte file, after 262144 bytes the bar shows 262144 * 100
                    ' \ 524288 = 50. Math.Min caps the value at 100 if more bytes arrive than were
                    ' announced.
                    Dim toplamOkunan As Long = 0
                    Do
                        Okunan = Stre.Read(Bayt, 0, 1024)
                        ' Read returns 0 at the end of the stream, which ends the loop. A short
                        ' read is normal, which is why only Okunan bytes are written.
                        If Okunan <= 0 Then Exit Do
                        Dosya.Write(Bayt, 0, Okunan)
                        toplamOkunan += Okunan
                        If BildirimSayısı > 0 Then
                            ProgressBar1.Value = CInt(Math.Min(100L, (toplamOkunan * 100L) \ BildirimSayısı))
                        End If
                    Loop
                Catch ex As IO.IOException
                    ' Closes whatever was opened before the failure. Dosya can still be Nothing if
                    ' the failure came before File.Create.
                    If Dosya IsNot Nothing Then Dosya.Close()
                    If Stre IsNot Nothing Then Stre.Close()
                    TextBox1.Visible = True
                    MessageBox.Show("Error occured,make sure you're connected..", Me.Text)
                    HideDownloadPanel()
                    Exit Sub
                Catch ex As Exception
                    If Dosya IsNot Nothing Then Dosya.Close()
                    If Stre IsNot Nothing Then Stre.Close()
                    TextBox1.Visible = True
                    MessageBox.Show("Error occured,make sure you're connected..", Me.Text)
                    HideDownloadPanel()
                    Exit Sub
                End Try
                TextBox1.Visible = True
                Stre.Close()
                Dosya.Close()


                ' "/" divides as floating point, and storing the result in an Integer rounds to
                ' nearest, with halves going to even. So 1536 bytes gives 1.5 and becomes 2, and
                ' 2560 gives 2.5 and also becomes 2. A length of -1 becomes 0.
                Bildirim = BildirimSayısı / 1024
                Me.Refresh()
                Me.Focus()
                ' Blocks the UI thread for two seconds so the status text stays visible before the
                ' result box appears.
                Threading.Thread.Sleep(2000)
                strdosya = fadres + Chr(13) + "adress " + "(" + " " + Bildirim.ToString + " " + ")" + " kb " + " saved to " + Chr(13) + yenilog + Chr(13) + "succesfully."
                MsgBox(strdosya, MsgBoxStyle.OkOnly, "DManagerSP")
                ProgressBar1.Visible = False
                ' Must be set before loglastir so the download text, not the size text, is
                ' written.
                Bildirim2 = 0
                If KeepLogMenuItem.Checked Then
                    loglastir()
                End If
                TextBox1.Visible = True
                fadres = Nothing
                yenilog = Nothing
                Stre.Flush()
                Stre.Close()
                Stre = Nothing
                ProgressBar1.Value = 0
                TextBox1.Visible = True
                Threading.Thread.Sleep(2000)
                HideDownloadPanel()
        End Select

    End Sub

    ''' <summary>
    ''' Size lookup: same check-and-confirm steps as the download, but only the ContentLength header
    ''' is read, and the response is closed at once.
    ''' </summary>
    Private Sub MenuItem15_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        fadres = Nothing
        ValidateAddress()
        If fadres = "" Then
            MsgBox(" Please type again..", MsgBoxStyle.OkOnly, "DManagerSP")
            Exit Sub
        End If

        Dim mesaj As String = "" _
   & "Dmanager will look for size info of  " + fadres + Chr(13) + "continue ?"

        Select Case MsgBox(mesaj, MsgBoxStyle.YesNo, "DManagerSP")
            Case MsgBoxResult.No
                fadres = Nothing
                yenilog = Nothing
                HideDownloadPanel()
                Exit Select

            Case MsgBoxResult.Yes
                ShowDownloadPanel()

                yadres.Text = fadres
                durumyaz.Text = " getting file size.."
                Me.Refresh()
                Me.Focus()
                TextBox1.Visible = False

                Try
                    ' The Create result is assigned straight to an HttpWebRequest. A request type
                    ' that is not HTTP would fail the cast and land in the general Catch.
                    HttpIstek = Net.WebRequest.Create(fadres)
                    Yanit = HttpIstek.GetResponse

                    boyut = Yanit.ContentLength
                    Yanit.Close()
                    If boyut > 10000 Then
                        ' Rounds to the nearest kilobyte, for example 10000 bytes / 1024 = 9.77,
                        ' shown as 10.
                        kbdeger = boyut / 1024
                    Else
                        kbdeger = boyut / 1024
                    End If

                Catch ex As IO.IOException
                    HideDownloadPanel()
                    TextBox1.Visible = True
                    MessageBox.Show("Error occured,make sure you're connected..", Me.Text)
                    HideDownloadPanel()
                    Exit Sub
                Catch ex As Exception
                    HideDownloadPanel()
                    TextBox1.Visible = True
                    MessageBox.Show("Error occured,make sure you're connected..", Me.Text)
                    HideDownloadPanel()
                    Exit Sub
                End Try
                TextBox1.Visible = True
                Me.Refresh()
                Me.Focus()
                yadres.Text = fadres
                durumyaz.Text = " size info received.."

                Threading.Thread.Sleep(1000)
                strboyut = fadres + Chr(13) + " 's file size: " + Chr(13) + "(" + " " + kbdeger.ToString + " " + ")" + " " + " " + " kb "
                MsgBox(strboyut, MsgBoxStyle.OkOnly, "DManagerSP")
                ' Tells loglastir to write strboyut for this entry.
                Bildirim2 = 1
                If KeepLogMenuItem.Checked Then
                    loglastir()
                End If
                fadres = Nothing
                yenilog = Nothing
                TextBox1.Visible = True
                Threading.Thread.Sleep(2000)
                HideDownloadPanel()
        End Select

    End Sub


    ''' <summary>
    ''' The menu caption acts as the state: "Back" leaves the favorites panel, "Main Menu" leaves
    ''' Panel1, and "Exit" quits unless TurnMenu says Panel1 is still open.
    ''' </summary>
    Private Sub MenuItem10_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Select Case MenuItem1.Text
            Case "Back"
                ' Saving comes first, and sayifavyaz asks the user before writing, so the
                ' favorites changes are offered for saving every time the panel is left.
                sayifavyaz()
                ShowMainMenuPanel()
                Exit Select
            Case "Main Menu"
                TextBox1.Visible = True
                Panel1.Visible = False
                Panel1.Enabled = False
                MenuItem2.Enabled = True
                MenuItem1.Text = "Exit"
                TurnMenu = 0
                TextBox1.Focus()
                Exit Select
            Case "Exit"
                TextBox1.Visible = True
                Me.Focus()
                Me.Focus()
                Me.Refresh()
                ' TurnMenu can still be 1 here. For example, ShowMainMenuPanel sets the caption
                ' back to Exit without resetting TurnMenu, so this branch hides Panel1 instead of
                ' quitting.
                If TurnMenu = 1 Then
                    Panel1.Visible = False
                    MenuItem2.Enabled = True
                    MenuItem1.Text = "Exit"
                    TurnMenu = 0
                Else
                    Application.Exit()
                End If

                Exit Select
        End Select
    End Sub


    ''' <summary>
    ''' Shows Panel1 over the address box and changes the caption so MenuItem1 returns from it.
    ''' </summary>
    Private Sub MenuItem8_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        TextBox1.Visible = False
        Panel1.Visible = True
        MenuItem1.Text = "Main Menu"
        MenuItem2.Enabled = False
        TurnMenu = 1
    End Sub


    ''' <summary>
    ''' On success, sets fadres to the typed text and yenilog to the executable folder plus the file
    ''' name, and leaves that file name in liste. On any failure it shows a message and returns,
    ''' leaving fadres as the caller left it.
    ''' </summary>
    Public Sub ValidateAddress()
        Dim mylen As Integer = Len(TextBox1.Text)
        Dim myadres, myakla As String
        Dim myuzunluk As Integer = Len(TextBox1.Text)
        myadres = TextBox1.Text
        liste = 0
        Dim ekstra As String = 0
#Region "butIf alan calculated  200 times..."
        myakla = Mid(myadres, 1, 7)
        If myakla <> "http://" Then

            MsgBox("Please add http://  ", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical, "DManagerSP")
            Exit Sub
        ElseIf myuzunluk < 20 Then

            MsgBox("Incorrect adress length", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical, "DManagerSP")
            Exit Sub
        End If

        ' mylen is decremented before Mid(mylen + 1), so for a 25-character address this checks
        ' positions 25 down to 3. Scanning stops at the first forbidden character found from the
        ' end.
        While mylen > 2
            mylen -= 1
            ekstra = Mid(TextBox1.Text, mylen + 1, 1)
            If ekstra = "*" Or ekstra = "?" Or ekstra = "`" Then
                MsgBox("Adress has invalid character", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical, "DManagerSP")
                Exit Sub
            End If

            If ekstra = "~" Or ekstra = "!" Or ekstra = "#`" Or ekstra = "$" Then
                MsgBox("Adress has invalid character", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical, "DManagerSP")
                Exit Sub
            End If

            If ekstra = "^" Or ekstra = "(" Or ekstra = ")" Then
                MsgBox("Adress has invalid character", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical, "DManagerSP")
                Exit Sub
            End If

            If ekstra = "=" Or ekstra = "'" Or ekstra = ";" Then
                MsgBox("Adress has invalid character", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical, "DManagerSP")
                Exit Sub
            End If

            If ekstra = "|" Or ekstra = "<" Or ekstra = ">" Or ekstra = "+" Then
                MsgBox("Adress has invalid character", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical, "DManagerSP")
                Exit Sub
            End If
            If ekstra = "\" Then
                MsgBox("Adress has invalid character, use ( / ) instead of ( \ ) !", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical, "DManagerSP")
                Exit Sub
            End If


            If ekstra = " " Then
                MsgBox("Adress has invalid character , don't use spaces !!", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical, "DManagerSP")
                Exit Sub
            End If

        End While
#End Region

        mylen = Len(TextBox1.Text)
        myuzunluk = Len(TextBox1.Text)
        liste = 0
        ekstra = 0
        ' Here Mid uses mylen itself, so positions Len - 1 down to 2 are checked and the last
        ' character is never tested. For an address of length L ending in ".mp3", the dot is at L
        ' - 3, and liste = Mid(L - 2, 3) = "mp3". Only the last dot counts, so "tar.gz" gives
        ' "gz".
        While mylen > 2
            mylen -= 1
            '1 eksiltiyoruz 
            ekstra = Mid(TextBox1.Text, mylen, 1)
            If ekstra = "." Then
                '. bulunca aldığı karakterleri listeye ekledi ve döngüden çıktı
                liste = Mid(TextBox1.Text, mylen + 1, myuzunluk - mylen)
                Exit While
            End If
        End While


        ' The extension must be 1 to 10 characters long.
        If Len(liste) < 1 Then
            MsgBox("Incorrect file extension!!")
            Exit Sub
        End If

        If Len(liste) > 10 Then
            MsgBox("Incorrect file extension!!", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical, "DManagerSP")
            Exit Sub
        End If
        mylen = Len(TextBox1.Text)
        myuzunluk = Len(TextBox1.Text)
        liste = 0
        ekstra = 0
        While mylen > 2
            mylen -= 1
            '1 eksiltiyoruz 
            ekstra = Mid(TextBox1.Text, mylen, 1)


            If ekstra = "/" Then
                liste = Mid(TextBox1.Text, mylen + 1, myuzunluk - mylen)
                ' uygulama yoluna yeni adresten aldığımız dosya adını ekliyoruz
                sayilariedir()
                yenilog = sayi + liste
                fadres = TextBox1.Text
                Exit While
            End If
        End While


    End Sub


    ''' <summary>
    ''' Typing helper: setting SelectionLength to 0 first makes SelectedText insert at the caret
    ''' instead of replacing selected text. The handlers below follow the same pattern for other
    ''' characters.
    ''' </summary>
    Private Sub MenuItem8_Click2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        TextBox1.BackColor = Color.WhiteSmoke
        TextBox1.SelectionLength = 0
        TextBox1.SelectedText = "/"
    End Sub

    Private Sub MenuItem19_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        MsgBox("A simple download manager for smartphone." + Chr(13) + "You can download any type of file from internet sources that support http protocol." + "Recommended max download size 5mb " + ".You can use typing asistance to type special characters " + ".In properties section you can choose where to download files and can keep track of downloads with a log file." + "You can store up to 9 favorite adresses " & "in Favorites Menu." & Chr(13) & "This is the end my friend,waiting for the summer rain..")
    End Sub


    Private Sub MenuItem9_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        TextBox1.BackColor = Color.WhiteSmoke
        TextBox1.SelectionLength = 0
        TextBox1.SelectedText = "@"
    End Sub


    Private Sub MenuItem10_Click2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PercentMenuItem.Click
        TextBox1.BackColor = Color.WhiteSmoke
        TextBox1.SelectionLength = 0
        TextBox1.SelectedText = "%"
    End Sub


    Private Sub MenuItem22_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnderscoreMenuItem.Click
        TextBox1.BackColor = Color.WhiteSmoke
        TextBox1.SelectionLength = 0
        TextBox1.SelectedText = "_"
    End Sub


    Private Sub MenuItem20_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParenDashMenuItem.Click
        TextBox1.BackColor = Color.WhiteSmoke
        TextBox1.SelectionLength = 0
        TextBox1.SelectedText = "-"
    End Sub


    ''' <summary>
    ''' Replaces the whole address rather than inserting at the caret.
    ''' </summary>
    Private Sub MenuItem11_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        TextBox1.BackColor = Color.WhiteSmoke
        TextBox1.Text = "http://www."
    End Sub


    Private Sub MenuItem12_Click2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        TextBox1.BackColor = Color.WhiteSmoke
        TextBox1.Text = "http://"
    End Sub


    ''' <summary>
    ''' Recomputes the executable's folder each time it is called. Several callers call it just
    ''' before reading sayi.
    ''' </summary>
    Private Sub sayilariedir()
        izinal = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
        sayi = izinal + "\"
    End Sub
    Private Sub PButon()


    End Sub
    ''' <summary>
    ''' Appends a timestamped entry to the log file. If the file is missing, it is created first
    ''' with a "Log file created" header line; Bildirim2 chooses whether the download or the size
    ''' message is written.
    ''' </summary>
    Private Sub loglastir()
        Try
            If IO.File.Exists(kayit) Then
                ' The True argument opens the file in append mode, so earlier entries are kept.
                Dim Strw As New IO.StreamWriter(kayit, True) ' True değeri append dır 
                If Bildirim2 = 0 Then
                    Strw.Write("Zaman : ")
                    Strw.WriteLine(DateTime.Now)
                    Strw.WriteLine(strdosya)
                    Strw.WriteLine(" ")
                    Strw.Close()

                Else

                    Strw.Write("Zaman : ")
                    Strw.WriteLine(DateTime.Now)
                    Strw.WriteLine(strboyut)
                    Strw.WriteLine(" ")
                    Strw.Close()
                End If

            Else
                Dim LogOut As New IO.FileStream(kayit, IO.FileMode.Create, IO.FileAccess.Write)
                Dim StreWr As New IO.StreamWriter(LogOut)
                StreWr.BaseStream.Seek(0, IO.SeekOrigin.End)
                StreWr.WriteLine("Log file created..  " & DateTime.Now)
                If Bildirim2 = 0 Then
                    StreWr.Write("Zaman : ")
                    StreWr.WriteLine(DateTime.Now)
                    StreWr.WriteLine(strdosya)
                    StreWr.WriteLine(" ")
                    StreWr.Close()
                Else

                    StreWr.Write("Zaman : ")
                    StreWr.WriteLine(DateTime.Now)
                    StreWr.WriteLine(strboyut)
                    StreWr.WriteLine(" ")
                    StreWr.Close()
                End If
            End If
        Catch Busted As IO.IOException
            MessageBox.Show("Error occured while writing log file ..", Me.Text)
            HideDownloadPanel()
            Exit Sub
        Catch Busted As Exception
            MessageBox.Show("Error occured while writing log file ..", Me.Text)
            HideDownloadPanel()
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Flips the check mark by hand and announces the new state. The download handlers read Checked
    ''' to decide whether to call loglastir.
    ''' </summary>
    Private Sub MenuItem7_Click4(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeepLogMenuItem.Click
        If KeepLogMenuItem.Checked = False Then
            KeepLogMenuItem.Checked = True
            MsgBox("Logging enabled..", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "DManagerSP")
            Exit Sub

        ElseIf KeepLogMenuItem.Checked = True Then
            KeepLogMenuItem.Checked = False
            MsgBox("Logging disabled..", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "DManagerSP")
        Else
            Exit Sub
        End If

    End Sub

#Region "sound playing methods "
    ''' <summary>
    ''' Plays the file named by yol. If calling the coredll entry point throws, for example because
    ''' the export cannot be bound on this system, the app shows a message and exits.
    ''' </summary>
    Public Sub PlayWaveFile()
        Try
            PlaySound(yol, IntPtr.Zero, OptionFlags.SND_FILENAME)
        Catch ex As Exception
            MessageBox.Show("Error occured..Will quit now.." & Chr(13) & "Possible reasons:Unsupported os!!!", Me.Text)
            Application.Exit()
        End Try

    End Sub
    ''' <summary>
    ''' Both sounds play one after the other, because PlayWaveFile plays synchronously. The relative
    ''' names are resolved by the platform, not from sayi.
    ''' </summary>
    Private Sub nicofon()
        yol = "a.wav"
        PlayWaveFile()
        yol = "b.wav"
        PlayWaveFile()

    End Sub
    Private Sub asistan()
        yol = "c.wav"
        PlayWaveFile()
        Exit Sub
    End Sub
#End Region

    ''' <summary>
    ''' SelectedItem is an Object converted implicitly to String. Whatever the item's text is
    ''' becomes the download folder.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DirectoryComboBox.SelectedIndexChanged
        sayilariedir()
        DirectoryComboBox.Focus()
        birs = DirectoryComboBox.SelectedItem
    End Sub


    ''' <summary>
    ''' Shows the folder picker and its confirm box, and disables MenuItem2 until the box is ticked.
    ''' </summary>
    Private Sub MenuItem20_Click2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveFilesMenuItem.Click

        MenuItem2.Enabled = False

        ' Unticking here fires CheckStateChanged only if the box was ticked, and that handler
        ' returns early when the box is unticked.
        DestinationCheckBox.Checked = False
        DestinationCheckBox.Visible = True
        DirectoryComboBox.Visible = True

    End Sub


    ''' <summary>
    ''' Runs only when the box becomes ticked. It re-enables MenuItem2, hides the picker, and tells
    ''' the user the folder held in birs.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DestinationCheckBox.CheckStateChanged

        If Not DestinationCheckBox.Checked Then Exit Sub

        If MenuItem2.Enabled = False Then
            MenuItem2.Enabled = True
        End If
        DestinationCheckBox.Visible = False
        DirectoryComboBox.Visible = False

        System.Threading.Thread.Sleep(500)

        TextBox1.Visible = True

        MsgBox("Files ,will be saved to " + birs, MsgBoxStyle.OkOnly Or MsgBoxStyle.ApplicationModal)

        Exit Sub

    End Sub


    ''' <summary>
    ''' Reads the hour and the AM/PM suffix from the short time string, then plays the startup
    ''' sound. This assumes a 12-hour format: "9:05 AM" gives an hour of 9 and " AM", and "11:30 PM"
    ''' gives 11 and " PM".
    ''' </summary>
    Private Sub sesligicir()
        Dim zaman As String
        zaman = DateTime.Now.ToShortTimeString
        Dim sezon As String
        Dim seven As Integer
        Dim ziklet As String
        sezon = Mid(zaman, 1, 2)

        ' A colon in the second position means a one-digit hour, so only the first character is
        ' kept.
        If Mid(zaman, 2, 1) = ":" Then

            sezon = Mid(zaman, 1, 1)

        End If


        ' The last three characters, such as " PM", including the leading space.
        ziklet = Mid(zaman, Len(zaman) - 2, 3)


        ' Throws if the kept characters are not digits, which would happen under a time format
        ' that does not start with the hour.
        seven = CType(sezon, Integer)
        sayilariedir()

        ' Passes the file at this path to PlaySound as a sound file.
        yol = sayi + "dmimwel.dll"
        PlayWaveFile()

        If seven > 5 And ziklet = " PM" Then
        End If


        If seven < 5 And ziklet = " PM" Then
        End If

        If 0.9 < seven And seven < 5 And ziklet = " AM" Then
        End If

        If 5 < seven And ziklet = " AM" Then
        End If

    End Sub


#Region "panel managment"
    ' panel geçiş  metodu
    Public Sub ShowDownloadPanel()
        ' Converting Panel1's origin to screen coordinates and then to the form's client
        ' coordinates places DownloadPanel exactly over Panel1's top-left corner.
        DownloadPanel.Enabled = True
        DownloadPanel.Location = Me.PointToClient(Panel1.PointToScreen(New System.Drawing.Point(0, 0)))
        DownloadPanel.Visible = True
        DownloadPanel.BringToFront()
    End Sub
    ''' <summary>
    ''' Moves the panel to an offset of 220,220 from Panel1, disables and hides it, and returns
    ''' focus to the address box.
    ''' </summary>
    Public Sub HideDownloadPanel()
        DownloadPanel.Enabled = False
        DownloadPanel.Location = Me.PointToClient(Panel1.PointToScreen(New System.Drawing.Point(220, 220)))
        DownloadPanel.Visible = False
        DownloadPanel.BringToFront()
        TextBox1.Focus()
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShowFavoritesPanel()
    End Sub
    ''' <summary>
    ''' Disables the main-menu items while favorites are open, so no download or size lookup can
    ''' start from that view. It copies the current address into badi and selects slot 0, the slot
    ''' that the checkbox handlers refuse to act on.
    ''' </summary>
    Public Sub ShowFavoritesPanel()
        MenuItem1.Text = "Back"
        Panel3.Enabled = True
        DownloadPanel.Enabled = False
        Panel1.Enabled = False
        Panel3.Visible = True
        MenuItem21.Enabled = False
        MenuItem3.Enabled = False
        MenuItem4.Enabled = False
        MenuItem6.Enabled = False
        MenuItem18.Enabled = False
        Panel3.Location = Me.PointToClient(Panel1.PointToScreen(New System.Drawing.Point(0, 0)))
        badi.Text = TextBox1.Text
        badi.Focus()
        fliste.SelectedIndex = 0
    End Sub

    Private Sub MenuItem19_Click2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShowFavoritesPanel()
    End Sub
    ''' <summary>
    ''' Reverses ShowFavoritesPanel and sets the caption back to Exit. TurnMenu is not changed here.
    ''' </summary>
    Public Sub ShowMainMenuPanel()
        MenuItem1.Text = "Exit"
        DownloadPanel.Enabled = True
        Panel1.Enabled = True
        Panel3.Enabled = False
        Panel3.Visible = False
        MenuItem21.Enabled = True
        MenuItem3.Enabled = True
        MenuItem4.Enabled = True
        MenuItem6.Enabled = True
        MenuItem18.Enabled = True
        Panel3.Location = Me.PointToClient(Panel1.PointToScreen(New System.Drawing.Point(220, 220)))
        TextBox1.Focus()

    End Sub


#End Region

    ''' <summary>
    ''' The check box works as a button: it acts when ticked and unticks itself at once. The event
    ''' that unticking raises re-enters this handler, and the Checked test turns that second call
    ''' into a no-op.
    ''' </summary>
    Private Sub MenuItem2_Click2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckStateChanged
        Dim secilidosya As Integer
        secilidosya = fliste.SelectedIndex
        If CheckBox3.Checked = True Then
            CheckBox3.Checked = False
            Dim secilensıra As String = fliste.SelectedItem

            ' Slot 0 cannot be chosen, so only slots 1 to 9 are used.
            If secilidosya = 0 Then
                MsgBox("Please select a valid list number..")
                CheckBox3.Checked = False
                Exit Sub
            End If


            Dim myaction As String = "" _
           & secilensıra & Chr(13) & "favorite adress will be written to New Adress, continue "


            Select Case MsgBox(myaction, MsgBoxStyle.YesNo, "DManagerSP")
                Case MsgBoxResult.No
                    MsgBox(secilensıra & Chr(13) & "Writing favorite adress to New Adress, cancelled.", MsgBoxStyle.OkOnly, "DManagerSP")
                    CheckBox3.Checked = False
                    Exit Select

                Case MsgBoxResult.Yes
                    ' Drops the three-character "N) " prefix that the save and delete handlers
                    ' write, so "3) " followed by an address leaves only the address.
                    secilensıra = secilensıra.Substring(3)  'gerekli kısmı ayırıyoruz 
                    badi.Text = secilensıra
                    TextBox1.Text = badi.Text
                    CheckBox3.Checked = False
                    Exit Select
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Clears a slot by writing "N) Empty" in its place. RemoveAt followed by Insert at the same
    ''' index keeps the count and order of the list. Unlike CheckBox3, this box is unticked only
    ''' after the prompt.
    ''' </summary>
    Private Sub MenuItem1_Click2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckStateChanged
        Dim secilidosya As Integer
        secilidosya = fliste.SelectedIndex
        Dim secilensıra As String

        If CheckBox2.Checked = True Then
            secilensıra = fliste.SelectedItem

            If secilidosya = 0 Then
                MsgBox("Please select a valid list number...")
                CheckBox2.Checked = False
                Exit Sub
            End If

            Dim myaction As String = "" _
   & secilensıra & Chr(13) & "favorite adress will be deleted ,continue ?"


            Select Case MsgBox(myaction, MsgBoxStyle.YesNo, "DManagerSP")
                Case MsgBoxResult.No
                    MsgBox(secilensıra & Chr(13) & "deleting favorite adress , cancelled.", MsgBoxStyle.OkOnly, "DManagerSP")
                    CheckBox2.Checked = False
                    Exit Select

                Case MsgBoxResult.Yes
                    Dim yenideger As String = secilidosya.ToString + ") " + "Empty"
                    fliste.Items.RemoveAt(secilidosya)
                    fliste.Items.Insert(secilidosya, yenideger)
                    fliste.SelectedIndex = secilidosya
                    CheckBox2.Checked = False
                    Exit Select
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Stores badi.Text in the selected slot as "N) " plus the address. This is the format that
    ''' CheckBox3 later cuts with Substring(3); for example, slot 4 becomes "4) " followed by the
    ''' address.
    ''' </summary>
    Private Sub MenuItem16_Click3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckStateChanged

        If CheckBox4.Checked = True Then
            Dim adres As String
            adres = badi.Text

            Dim secilidosya As Integer = fliste.SelectedIndex

            If secilidosya = 0 Then
                MsgBox("Please select a valid list number..")
                CheckBox4.Checked = False
                Exit Sub
            End If
            Dim myaction As String = adres + Chr(13) + "adress will be saved to " + Chr(13) + fliste.SelectedItem + Chr(13) + "as a favorite ,continue  ?"

            Select Case MsgBox(myaction, MsgBoxStyle.YesNo, "DManagerSP")
                Case MsgBoxResult.No
                    MsgBox(adres & Chr(13) & "saving favorite adress ,cancelled .", MsgBoxStyle.OkOnly, "DManagerSP")
                    CheckBox4.Checked = False
                    Exit Select

                Case MsgBoxResult.Yes
                    Dim yenideger As String = secilidosya.ToString + ")" + " " + adres
                    fliste.Items.RemoveAt(secilidosya)
                    fliste.Items.Insert(secilidosya, yenideger)
                    fliste.SelectedIndex = secilidosya
                    CheckBox4.Checked = False
                    MsgBox(adres & Chr(13) & "saving favorite adress ,completed.", MsgBoxStyle.OkOnly, "DManagerSP")
                    Exit Select
            End Select

        End If

    End Sub
#Region "favorites menu"

    ''' <summary>
    ''' After the user confirms, rewrites favorites.txt with list items 0 to 9 followed by three
    ''' footer lines. Nothing is written unless the file already exists, which sayifavoku guarantees
    ''' when it creates the file.
    ''' </summary>
    Private Sub sayifavyaz()
        favlistetitle = "favorites.txt"
        Dim i As Integer
        ' fayl yazma metodu 


        Select Case MsgBox(DosyaYol + favlistetitle + Chr(13) & " will be updated with new changes ,continue ?", MsgBoxStyle.YesNo, "DmanagerSP")
            Case MsgBoxResult.Yes

                If IO.File.Exists(DosyaYol + favlistetitle) Then

                    Dim StreamWriter As System.IO.StreamWriter

                    Try

                        ' CreateText truncates the existing file, so the file holds exactly the
                        ' current list and footer.
                        StreamWriter = System.IO.File.CreateText(DosyaYol + favlistetitle)
                        ' Write data to the file.
                        For i = 0 To 9
                            StreamWriter.WriteLine(fliste.Items(i))
                        Next
                        StreamWriter.WriteLine("----------------------------------")
                        StreamWriter.WriteLine("Dmanager Favorites File.Please change only adress lines.")
                        StreamWriter.WriteLine("Time created : " + System.DateTime.Now.ToString)

                        MsgBox(DosyaYol + favlistetitle + Chr(13) & "is updated succesfully..")
                    Catch busted As IO.IOException
                        If StreamWriter IsNot Nothing Then StreamWriter.Close()
                        MessageBox.Show("Error occured while writing to favorites file..", Me.Text)
                        ShowMainMenuPanel()
                        Exit Sub

                    Catch busted As Exception
                        If StreamWriter IsNot Nothing Then StreamWriter.Close()
                        MessageBox.Show("Error occured while writing to favorites file.", Me.Text)
                        ShowMainMenuPanel()
                        Exit Sub

                    End Try
                    StreamWriter.Close()
                End If
            Case MsgBoxResult.No

                Exit Select
        End Select
    End Sub
    ''' <summary>
    ''' Loads favorites into slots 0 to 9. If favorites.txt is missing, it is first created from the
    ''' current list contents, so the read that follows always finds a file.
    ''' </summary>
    Private Sub sayifavoku()
        favlistetitle = "favorites.txt"
        ' dosyaoku metotu

        Dim File As System.IO.FileStream
        Dim loops As Integer = 0
        Dim StreamReader As System.IO.StreamReader
        Dim FileWriter As System.IO.StreamWriter
        Dim loop1 As Integer
        If Not IO.File.Exists(DosyaYol + favlistetitle) Then
            MsgBox(DosyaYol + favlistetitle + Chr(13) & " couldn't  be found.New favorites list file will be created..")
            ' fayl yazma metodu 
            Try
                FileWriter = System.IO.File.CreateText(DosyaYol + favlistetitle)
                ' Write data to the file.
                For loop1 = 0 To 9
                    FileWriter.WriteLine(fliste.Items(loop1))
                Next

                FileWriter.WriteLine("----------------------------------")
                FileWriter.WriteLine("Dmanager Favorites File.Please change only adress lines.")
                FileWriter.WriteLine("Time created : " + System.DateTime.Now.ToString)

                MsgBox("Empty favorite list created...")
                fliste.SelectedIndex = 0
            Catch busted As IO.IOException
                If FileWriter IsNot Nothing Then FileWriter.Close()
                MessageBox.Show("Error occured while writing to favorites file.", Me.Text)
                ShowMainMenuPanel()
                Exit Sub

            Catch busted As Exception
                If FileWriter IsNot Nothing Then FileWriter.Close()
                MessageBox.Show("Error occured while writing to favorites file.", Me.Text)
                ShowMainMenuPanel()
                Exit Sub

            End Try
            FileWriter.Close()
        End If

        Try
            File = New System.IO.FileStream(DosyaYol + favlistetitle, IO.FileMode.Open, IO.FileAccess.Read)
            StreamReader = New System.IO.StreamReader(File)

            StreamReader.BaseStream.Seek(0, IO.SeekOrigin.Begin)
            ' Only the first ten lines are read; the footer lines after them are ignored. Each
            ' slot is replaced in place, so the list keeps its count.
            For loops = 0 To 9
                fliste.Items.RemoveAt(loops)
                fliste.Items.Insert(loops, StreamReader.ReadLine())

            Next

        Catch busted As Exception
            If File IsNot Nothing Then File.Close()
            MessageBox.Show("Error occured..", Me.Text)
            ShowMainMenuPanel()
            Exit Sub

        End Try

        File.Close()
        fliste.SelectedIndex = 0
    End Sub

#End Region

    Private Sub MenuItem4_Click2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sayifavyaz()
    End Sub

    Private Sub MenuItem6_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sayifavoku()

    End Sub

    ''' <summary>
    ''' Loads first and then shows the panel, so the panel opens with the file's contents and slot 0
    ''' selected.
    ''' </summary>
    Private Sub MenuItem3_Click2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        sayifavoku()
        ShowFavoritesPanel()
    End Sub
End Class
