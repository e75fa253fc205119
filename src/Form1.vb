''' <summary>
''' Runs a chat window in which every participant appends lines to one shared conversation file,
''' kept in a shared Dropbox folder according to the prompts, and each participant periodically
''' re-reads and decodes the whole file into TextBox1. Form1_Load reads settings and the chosen chat
''' path from small files under directorio and starts the timers that drive the rest. Timer1 writes
''' a join line once and then keeps re-reading, Timer2 and Timer6 append still-connected lines,
''' Timer3 resets the flood counter, Timer4 pulls numbered messages from a web location and Timer5
''' hides the minimized window to the tray. Sending through Button1 or the Ctrl key starts Timer7,
''' which performs the write. The state shared across all of this is archivo, sesion and the
''' language, which lives only in the text of IdiomaEspañolToolStripMenuItem; every bilingual branch
''' compares that text, and traducir and destraducir must stay exact inverses.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' When True, Button1 and the Ctrl key write TextBox2's raw text at once, with no user name, no
    ''' Timer7 delay and no flood count; it is set by typing the exact phrase checked in
    ''' TextBox2_TextChanged and is never reset here.
    ''' </summary>
    Dim truco1 As Boolean = False 'truco para enviar sin conexión
    ''' <summary>
    ''' True means a chat file has just been loaded and its join line is still pending; Timer1
    ''' clears it on its next tick and sets it back to True if that write fails, and while it is
    ''' True the file is not re-read.
    ''' </summary>
    Dim sesion As Boolean = False 'abrir sesion de chat'
    Dim leer As New System.Threading.Thread(AddressOf leert) 'crear un hilo para leer el chat dropbox'
    ''' <summary>
    ''' Full path of the current conversation file; it stays empty until a chat is loaded, and every
    ''' timer checks IO.File.Exists on it first, so an empty or missing path makes them do nothing.
    ''' </summary>
    Dim archivo As String = "" 'fichero de chat'
    ''' <summary>
    ''' Settings folder; every .boolean, .texto and .archivo file that Form1_Load reads or creates
    ''' lives directly in it.
    ''' </summary>
    Friend directorio As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Elvetia Software\Chat Dropbox"
    ''' <summary>
    ''' Name written into join, leave and message lines; Form1_Load replaces it with the content of
    ''' usuario.texto when that file exists.
    ''' </summary>
    Dim usuario As String = Environment.UserName 'usuario windows para enviar al chat'
    ''' <summary>
    ''' Sends counted since Timer3 last ticked; at exactly 5 further sends are refused and TextBox2
    ''' stays disabled until Timer3 resets the count.
    ''' </summary>
    Dim mensajesenviados As Integer = 0
    ''' <summary>
    ''' entrada, permanencia and salida switch the join, still-connected and leave lines on or off;
    ''' all default to True and are overwritten from their .boolean files at load or by
    ''' aplicaropciones.
    ''' </summary>
    Dim entrada As Boolean = True
    Dim permanencia As Boolean = True
    Dim salida As Boolean = True
    ''' <summary>
    ''' Length of TextBox1's text at its last change, held as a String and converted implicitly
    ''' wherever it is compared or used as a number; 0 means nothing has been counted yet, which
    ''' suppresses the new-text balloon.
    ''' </summary>
    Dim peso As String = 0
    ''' <summary>
    ''' minimizaran makes Timer5 hide the minimized window to the tray; notificaciones makes
    ''' TextBox1_TextChanged show newly arrived text in a balloon.
    ''' </summary>
    Dim minimizaran As Boolean = True
    Dim notificaciones As Boolean = True




    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The startup script passes the argument inicio, so a launch from it opens minimized, and
        ' Timer5 then hides it to the tray when minimizaran is on.
        If My.Application.CommandLineArgs.Count <> 0 Then
            If My.Application.CommandLineArgs(0) = "inicio" Then
                Me.WindowState = FormWindowState.Minimized
            End If
        End If

        ' Each setting file holds the text True or False, which is converted implicitly to Boolean
        ' on reading; a missing file is created holding True, matching the field default.
        If IO.File.Exists(directorio & "\entrada.boolean") Then
            ' The same read-or-create step follows for permanencia, salida, minimizaran and
            ' notificaciones, each with its own file name.
            entrada = IO.File.ReadAllText(directorio & "\entrada.boolean")
        Else
            IO.File.AppendAllText(directorio & "\entrada.boolean", True)
        End If

        If IO.File.Exists(directorio & "\permanencia.boolean") Then
            permanencia = IO.File.ReadAllText(directorio & "\permanencia.boolean")
        Else
            IO.File.AppendAllText(directorio & "\permanencia.boolean", True)
        End If

        If IO.File.Exists(directorio & "\salida.boolean") Then
            salida = IO.File.ReadAllText(directorio & "\salida.boolean")
        Else
            IO.File.AppendAllText(directorio & "\salida.boolean", True)
        End If

        If IO.File.Exists(directorio & "\minimizaran.boolean") Then
            minimizaran = IO.File.ReadAllText(directorio & "\minimizaran.boolean")
        Else
            IO.File.AppendAllText(directorio & "\minimizaran.boolean", True)
        End If

        If IO.File.Exists(directorio & "\notificaciones.boolean") Then
            notificaciones = IO.File.ReadAllText(directorio & "\notificaciones.boolean")
        Else
            IO.File.AppendAllText(directorio & "\notificaciones.boolean", True)
        End If

        ' The startup script is rewritten only when it already exists, which refreshes the
        ' executable path inside it, and it is never created here. The script starts the program
        ' with inicio, waits 100 ms and brings the new process to the front.
        If IO.File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\chat dropbox.vbs") Then
            IO.File.WriteAllText(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\chat dropbox.vbs", _
                                 "Set ws = CreateObject(""WScript.Shell"")" & vbNewLine & _
                                  "Set VarApplicaion = ws.Exec(""" & Application.ExecutablePath & " inicio"")" & vbNewLine & _
                                  "Wscript.Sleep 100" & vbNewLine & _
                                  "ws.AppActivate VarApplicaion.ProcessID")
        End If

        ' The language file holds exactly Español or English; any other content leaves the menu
        ' texts as they are, and a missing file is created as Español without calling español().
        If IO.File.Exists(directorio & "\idioma.texto") Then
            'existe el fichero idioma.texto'
            If IO.File.ReadAllText(directorio & "\idioma.texto") = "Español" Then
                'es el Español'
                IdiomaEspañolToolStripMenuItem.Text = "Idioma: Español"
                LanguageEnglishToolStripMenuItem.Text = "English"
                español()
            ElseIf IO.File.ReadAllText(directorio & "\idioma.texto") = "English" Then
                IdiomaEspañolToolStripMenuItem.Text = "Language: English"
                LanguageEnglishToolStripMenuItem.Text = "Español"
                english()
            End If
        Else
            'no existe el fichero idioma.texto'
            IO.File.AppendAllText(directorio & "\idioma.texto", "Español")
        End If


        ' A permanent chat path takes precedence over the default one; each .archivo file holds a
        ' chat file path, and that path must itself exist before it is loaded.
        If IO.File.Exists(directorio & "\chat permanente.archivo") Then
            'hay chat permanente'
            If IO.File.Exists(IO.File.ReadAllText(directorio & "\chat permanente.archivo")) Then
                ' Loading a chat decodes the file into TextBox1, sets sesion so Timer1 writes the
                ' join line, starts one Timer4 sync and stores the current length in peso so the
                ' initial text raises no balloon.
                archivo = IO.File.ReadAllText(directorio & "\chat permanente.archivo")
                sesion = True
                TextBox1.Text = destraducir(IO.File.ReadAllText(archivo))
                Timer4.Start()
                peso = TextBox1.Text.Length
            Else
                'No existe el archivo, ha sido borrado'
                If IdiomaEspañolToolStripMenuItem.Text = "Idioma: Español" Then
                    ' When the stored chat file is gone, only the prompt to open a conversation is
                    ' shown and archivo stays empty, so the timers stay idle.
                    TextBox1.Text = _
                        "Seleccione una carpeta compartida de DropBox para iniciar una conversación." & vbNewLine & _
                        "Archivo>Abrir Conversación"
                ElseIf IdiomaEspañolToolStripMenuItem.Text = "Language: English" Then
                    TextBox1.Text = _
                        "Open a sync Dropbox folder to start a conversation." & vbNewLine & _
                        "File>Open Conversation"
                End If
            End If
        ElseIf IO.File.Exists(directorio & "\chat predeterminado.archivo") Then
            'no hay chat permanente, pero hay predeterminado'
            If IO.File.Exists(IO.File.ReadAllText(directorio & "\chat predeterminado.archivo")) Then
                ' Same loading steps as the permanent case, using the path saved by
                ' OpenFileDialog1_FileOk.
                archivo = IO.File.ReadAllText(directorio & "\chat predeterminado.archivo")
                sesion = True
                TextBox1.Text = destraducir(IO.File.ReadAllText(archivo))
                Timer4.Start()
                peso = TextBox1.Text.Length
            Else
                'No existe el archivo, es un predeterminado que ha sido borrado'
                If IdiomaEspañolToolStripMenuItem.Text = "Idioma: Español" Then
                    TextBox1.Text = _
                        "Seleccione una carpeta compartida de DropBox para iniciar una conversación." & vbNewLine & _
                        "Archivo>Abrir Conversación"
                ElseIf IdiomaEspañolToolStripMenuItem.Text = "Language: English" Then
                    TextBox1.Text = _
                        "Open a sync Dropbox folder to start a conversation." & vbNewLine & _
                        "File>Open Conversation"
                End If
            End If
        Else
            'no hay predeterminado'
            If IdiomaEspañolToolStripMenuItem.Text = "Idioma: Español" Then
                TextBox1.Text = _
                    "Seleccione una carpeta compartida de DropBox para iniciar una conversación." & vbNewLine & _
                    "Archivo>Abrir Conversación"
            ElseIf IdiomaEspañolToolStripMenuItem.Text = "Language: English" Then
                TextBox1.Text = _
                    "Open a sync Dropbox folder to start a conversation." & vbNewLine & _
                    "File>Open Conversation"
            End If
        End If


        ' A saved user name overrides the Windows name; on the first run the Windows name is saved
        ' instead.
        If IO.File.Exists(directorio & "\usuario.texto") Then
            'leer dato de usuario, archivo usuario.texto'
            usuario = IO.File.ReadAllText(directorio & "\usuario.texto")
        Else
            'no existe el archivo dato de usuario, crearlo'
            IO.File.AppendAllText(directorio & "\usuario.texto", usuario)
        End If
        ' The timers start only after archivo and the settings are set, because their ticks read
        ' those fields; Timer4 is not among them and runs only when a chat is loaded.
        Timer1.Start()
        Timer2.Start()
        Timer3.Start()
        Timer5.Start()
        ' Focus goes to TextBox1 before it scrolls to its caret and then back to TextBox2, so
        ' typing continues in the input box.
        TextBox1.Focus()
        TextBox1.ScrollToCaret()
        TextBox2.Focus()
    End Sub

    ''' <summary>
    ''' On the first tick after a chat is loaded it clears sesion and writes the join line if
    ''' entrada is on; with entrada off the flag is still cleared, so the following ticks go
    ''' straight to re-reading. Every later tick calls leert, so lines appended by other users
    ''' appear in TextBox1.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'controlar el 'leer chat"'
        If IO.File.Exists(archivo) Then
            'abrir chat'
            If sesion Then
                'Se leera por primera vez el archivo, porque nunca se ha abierto'
                sesion = False
                'escribir en el chat dropbox +++ usuario ha entrado aquí ++++  fecha'
                If entrada Then
                    ' A failed append lands in the Catch, which restores sesion so the join line
                    ' is retried on the next tick; reading does not start until the line has been
                    ' written.
                    Try
                        If IdiomaEspañolToolStripMenuItem.Text = "Idioma: Español" Then
                            IO.File.AppendAllText(archivo, _
                                                  traducir("--------" & usuario & _
                                                           " ha entrado. " & Date.Now & _
                                                           "--------" & vbNewLine))
                        ElseIf IdiomaEspañolToolStripMenuItem.Text = "Language: English" Then
                            IO.File.AppendAllText(archivo, _
                                                  traducir("--------" & usuario & _
                                                           " join then conversation. " & Date.Now & _
                                                           "--------" & vbNewLine))

                        End If
                    Catch ex As Exception
                        sesion = True
                    End Try
                End If
            Else
                'leer el hilo'
                leert()
            End If
        End If

    End Sub


    ''' <summary>
    ''' Only starts Timer6, which writes the heartbeat itself; with permanencia off or no chat file
    ''' nothing is appended.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        'permanencia'
        If permanencia Then
            If IO.File.Exists(archivo) Then
                Timer6.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends one still-connected line and stops itself only after a successful write; if the
    ''' append throws it keeps running and retries on its own next tick, so each Timer2 start yields
    ''' one line once a write succeeds.
    ''' </summary>
    Private Sub Timer6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer6.Tick
        'anti-inactividad'
        Try
            If IdiomaEspañolToolStripMenuItem.Text = "Idioma: Español" Then
                'es el Español'
                IO.File.AppendAllText(archivo, traducir("--------" & usuario & _
                                                        " sigue conectado. " & Date.Now & _
                                                        "--------" & vbNewLine))
            ElseIf IdiomaEspañolToolStripMenuItem.Text = "Language: English" Then
                'es el English'
                IO.File.AppendAllText(archivo, traducir("--------" & usuario & _
                                                        " still connected. " & Date.Now & _
                                                        "--------" & vbNewLine))
            End If
            Timer6.Stop()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Ends the flood window by resetting the counter to zero and re-enabling the input box that
    ''' Button1 or the Ctrl key disabled, whatever the count had reached.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        'tiempo de error de flood'
        mensajesenviados = 0
        TextBox2.Enabled = True
    End Sub


    ''' <summary>
    ''' Runs once for each chat load, because it stops itself at once. Message numbers start at 1
    ''' and go up while Inicio.conexiondisponible returns True for the matching mensajechat file;
    ''' each number is looked up in TextBox1 by its marker, and only a missing one is downloaded and
    ''' appended to the chat file.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick

        'sincronizar el chat'
        Timer4.Stop()
        Dim i As Integer = 1
        ' Str puts a leading space before a positive number, which Replace removes: Str(12) gives
        ' " 12", so the file name and the marker use 12.
        Do While Inicio.conexiondisponible("http://chat-updates.example/Chat%20Dropbox/mensajechat" & Replace(Str(i), " ", "") & ".texto")
            Dim j As Integer = 0
            ' The marker is (m, the digits and ), so its length is 3 plus the digit count: (m7) is
            ' 4 characters, (m42) is 5 and (m100) is 6.
            Dim tama As Integer = 4
            If i >= 10 Then
                tama = 5
            End If
            If i >= 100 Then
                tama = 6
            End If
            Do
                ' The scan compares the tama-character window at each position j from 0 against
                ' the marker; a match means this message is already in the chat, and nothing is
                ' written.
                If TextBox1.Text.Substring(j, tama) = "(m" & Replace(Str(i), " ", "") & ")" Then
                    Exit Do
                End If
                j += 1
                ' Reaching the end of the text without a match means the message is new. For
                ' example, with (m1) present but no (m2), message 1 is skipped and message 2 is
                ' appended before number 3 is checked.
                If j + tama >= TextBox1.Text.Length Then
                    Try
                        ' The downloaded text is appended as it arrives, not passed through
                        ' traducir, followed by its marker, eight spaces and a line break; a
                        ' download or write error is ignored and the loop moves on to the next
                        ' number.
                        IO.File.AppendAllText(archivo, Inicio.cargarweb("http://chat-updates.example/Chat%20Dropbox/mensajechat" & Replace(Str(i), " ", "") & ".texto") _
                     + "(m" + Replace(Str(i), " ", "") + ")        " + vbNewLine)
                    Catch ex As Exception

                    End Try
                    Exit Do
                End If
            Loop
            i += 1
        Loop

    End Sub

    ''' <summary>
    ''' When the window is minimized it is hidden so that only the tray icon remains, a 3000 ms
    ''' balloon says so, and the timer stops so this happens once; clicks on the tray icon or the
    ''' balloon show the window again and restart it.
    ''' </summary>
    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        'minimizar automático'
        If minimizaran Then
            If Me.WindowState = FormWindowState.Minimized Then
                Me.Hide()
                If IdiomaEspañolToolStripMenuItem.Text = "Idioma: Español" Then
                    NotifyIcon1.ShowBalloonTip(3000, "Chat Dropbox", "Minimizado al area de notificación.", ToolTipIcon.Info)
                ElseIf IdiomaEspañolToolStripMenuItem.Text = "Language: English" Then
                    NotifyIcon1.ShowBalloonTip(3000, "Chat Dropbox", "Minimized to notification area.", ToolTipIcon.Info)
                End If
                Timer5.Stop()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces all of TextBox1's text with the decoded file and ignores any read error, leaving
    ''' the old text until the next call; each assignment fires TextBox1_TextChanged, which compares
    ''' the new length with peso.
    ''' </summary>
    Public Sub leert()
        If IO.File.Exists(archivo) Then
            Try
                TextBox1.Text = destraducir(IO.File.ReadAllText(archivo))
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        If IO.File.Exists(OpenFileDialog1.FileName) Then
            ' An existing file is accepted only with the extension .dbc; reversing the name puts
            ' the extension first, so chat.dbc reversed starts with cbd..
            If StrReverse(OpenFileDialog1.FileName).Substring(0, 4) = "cbd." Then
                archivo = OpenFileDialog1.FileName
                ' The path is appended to chat predeterminado.archivo; AbrirConversación deletes
                ' that file before showing the dialog, so it ends up holding only this path.
                IO.File.AppendAllText(directorio & "\chat predeterminado.archivo", archivo)
                sesion = True
                Try
                    TextBox1.Text = destraducir(IO.File.ReadAllText(archivo))
                Catch ex As Exception

                End Try
                leert()
                ' Starting Timer4 after setting sesion repeats the load sequence of Form1_Load, so
                ' the new chat gets one web sync and its own join line.
                Timer4.Start()
            Else
                If IdiomaEspañolToolStripMenuItem.Text = "Idioma: Español" Then
                    MsgBox("El archivo seleccionado no es un archivo de chat Dropbox. Seleccione otro archivo.")
                ElseIf IdiomaEspañolToolStripMenuItem.Text = "Language: English" Then
                    MsgBox("The selected file is not a Dropbox Chat file. Select other file.")
                End If

            End If
        Else
            ' A name for a file that does not exist creates a new chat: .dbc is added when it is
            ' missing and the file starts with an encoded header line.
            If StrReverse(OpenFileDialog1.FileName).Substring(0, 4) <> "cbd." Then
                OpenFileDialog1.FileName += ".dbc"
            End If
            archivo = OpenFileDialog1.FileName
            IO.File.AppendAllText(archivo, traducir("--------Chat Dropbox v1.2--------" & vbNewLine))
            IO.File.AppendAllText(directorio & "\chat predeterminado.archivo", archivo)

            sesion = True
            Try
                TextBox1.Text = destraducir(IO.File.ReadAllText(archivo))
            Catch ex As Exception

            End Try
            leert()
            Timer4.Start()

        End If
    End Sub

    ''' <summary>
    ''' At exactly 5 sends the click only warns and disables TextBox2 until Timer3 re-enables it. A
    ''' normal send does not write here: it starts Timer7, which writes on its tick, and the counter
    ''' rises even when the file is missing. The truco1 path writes at once and does not count
    ''' toward the limit.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If mensajesenviados = 5 Then
            If IdiomaEspañolToolStripMenuItem.Text = "Idioma: Español" Then
                MsgBox("Estás enviandos demasiados mensajes, espera unos segundos...")
            ElseIf IdiomaEspañolToolStripMenuItem.Text = "Language: English" Then
                MsgBox("You are sending a lot of messages, wait a few seconds...")
            End If
            TextBox2.Enabled = False
        Else

            'escritura en dropbox'
            If truco1 = True Then
                If IO.File.Exists(archivo) Then
                    IO.File.AppendAllText(archivo, traducir(TextBox2.Text & vbNewLine))
                    TextBox2.Text = ""
                Else
                    If IdiomaEspañolToolStripMenuItem.Text = "Idioma: Español" Then
                        MsgBox("El archivo: " & archivo & " no existe.")
                    ElseIf IdiomaEspañolToolStripMenuItem.Text = "Language: English" Then
                        MsgBox("The file: " & archivo & "does not exists.")
                    End If
                End If
            Else
                If IO.File.Exists(archivo) Then
                    Timer7.Start()
                Else
                    If IdiomaEspañolToolStripMenuItem.Text = "Idioma: Español" Then
                        MsgBox("El archivo: " & archivo & " no existe.")
                    ElseIf IdiomaEspañolToolStripMenuItem.Text = "Language: English" Then
                        MsgBox("The file: " & archivo & "does not exists.")
                    End If
                End If
                mensajesenviados += 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pressing Ctrl in the input box sends, following the same steps as Button1_Click; a change to
    ''' one of the two copies needs the same change in the other.
    ''' </summary>
    Private Sub TextBox2_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles TextBox2.PreviewKeyDown
        If e.KeyCode = Keys.ControlKey Then
            If mensajesenviados = 5 Then
                If IdiomaEspañolToolStripMenuItem.Text = "Idioma: Español" Then
                    MsgBox("Estás enviandos demasiados mensajes, espera unos segundos...")
                ElseIf IdiomaEspañolToolStripMenuItem.Text = "Language: English" Then
                    MsgBox("You are sending a lot of messages, wait a few seconds...")
                End If
                TextBox2.Enabled = False
            Else
                If truco1 = True Then
                    If IO.File.Exists(archivo) Then
                        IO.File.AppendAllText(archivo, traducir(TextBox2.Text & vbNewLine))
                        TextBox2.Text = ""
                    Else
                        If IdiomaEspañolToolStripMenuItem.Text = "Idioma: Español" Then
                            MsgBox("El archivo: " & archivo & " no existe.")
                        ElseIf IdiomaEspañolToolStripMenuItem.Text = "Language: English" Then
                            MsgBox("The file: " & archivo & "does not exists.")
                        End If
                    End If
                Else
                    If IO.File.Exists(archivo) Then
                        Timer7.Start()
                    Else
                        If IdiomaEspañolToolStripMenuItem.Text = "Idioma: Español" Then
                            MsgBox("El archivo: " & archivo & " no existe.")
                        ElseIf IdiomaEspañolToolStripMenuItem.Text = "Language: English" Then
                            MsgBox("The file: " & archivo & "does not exists.")
                        End If
                    End If
                    mensajesenviados += 1
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes the user name, dice: or said: and the message, putting six spaces after each line
    ''' break so that continuation lines are indented. For example, hola, a line break and adiós
    ''' becomes user dice: hola, a line break and six spaces before adiós. The input is cleared and
    ''' the timer stopped only after a successful write; on failure it keeps retrying with whatever
    ''' TextBox2 then holds.
    ''' </summary>
    Private Sub Timer7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer7.Tick
        Try


            If IdiomaEspañolToolStripMenuItem.Text = "Idioma: Español" Then
                'es el Español'
                IO.File.AppendAllText(archivo, traducir(usuario & " dice: " & TextBox2.Text.Replace(vbNewLine, vbNewLine & "      ") & vbNewLine))
            ElseIf IdiomaEspañolToolStripMenuItem.Text = "Language: English" Then
                'es el English'
                IO.File.AppendAllText(archivo, traducir(usuario & " said: " & TextBox2.Text.Replace(vbNewLine, vbNewLine & "      ") & vbNewLine))
            End If
            TextBox2.Text = ""
            Timer7.Stop()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Two exact phrases act as switches: the first turns on truco1 for the rest of the run, and
    ''' errorfin clears sesion, so if it is typed before Timer1's first tick the join line is
    ''' skipped.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        If TextBox2.Text = "enviar sin usuario" Then
            truco1 = True
            MsgBox("Truco activado!")
        End If
        If TextBox2.Text = "errorfin" Then
            sesion = False
        End If
    End Sub

    ''' <summary>
    ''' The balloon shows only the newly added tail of the chat. For example, with peso at 100 and
    ''' the text now 130 characters long, Substring(100, 30) shows the last 30 characters; a text of
    ''' equal or shorter length shows nothing, and peso takes the new length in every case.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        TextBox1.Focus()
        TextBox1.ScrollToCaret()
        TextBox2.Focus()
        If notificaciones Then
            If peso <> 0 AndAlso TextBox1.Text.Length > CInt(peso) Then
                NotifyIcon1.ShowBalloonTip(3000, "Chat Dropbox", TextBox1.Text.Substring(peso, TextBox1.Text.Length - peso), ToolTipIcon.Info)
            End If

        End If
        peso = TextBox1.Text.Length
    End Sub

    ''' <summary>
    ''' Deleting the default-chat file before the dialog opens means that cancelling it leaves no
    ''' default chat for the next start, while the chat currently in archivo stays open.
    ''' </summary>
    Private Sub AbrirConversaciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirConversaciónToolStripMenuItem.Click
        'abrir conversación (chat, dropbox)'
        If IO.File.Exists(directorio & "\chat predeterminado.archivo") Then
            IO.File.Delete(directorio & "\chat predeterminado.archivo")
        End If
        OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub GuardarConversaciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarConversaciónToolStripMenuItem.Click
        SaveFileDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' The saved copy is the decoded text as it is shown in TextBox1, not the encoded chat file.
    ''' </summary>
    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        IO.File.WriteAllText(SaveFileDialog1.FileName, TextBox1.Text)
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The font and colour are copied after ShowDialog returns, whether OK or Cancel was pressed;
    ''' FontDialog1_Apply copies them while the dialog is still open.
    ''' </summary>
    Private Sub FuenteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuenteToolStripMenuItem.Click
        FontDialog1.ShowDialog()
        TextBox1.Font = FontDialog1.Font.Clone()
        TextBox1.ForeColor = FontDialog1.Color
    End Sub

    Private Sub FontDialog1_Apply(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontDialog1.Apply
        TextBox1.Font = FontDialog1.Font.Clone()
        TextBox1.ForeColor = FontDialog1.Color
    End Sub

    ''' <summary>
    ''' The Spanish or English help form is chosen by the language menu text, and no window opens
    ''' when that text matches neither value; the About and Options items follow the same rule.
    ''' </summary>
    Private Sub AyudaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AyudaToolStripMenuItem1.Click
        If IdiomaEspañolToolStripMenuItem.Text = "Idioma: Español" Then
            Ayuda.Show()
        ElseIf IdiomaEspañolToolStripMenuItem.Text = "Language: English" Then
            Help.Show()
        End If
    End Sub

    Private Sub AcercaDeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcercaDeToolStripMenuItem.Click
        If IdiomaEspañolToolStripMenuItem.Text = "Idioma: Español" Then
            AcercaDe.Show()
        ElseIf IdiomaEspañolToolStripMenuItem.Text = "Language: English" Then
            About.Show()
        End If
    End Sub

    ''' <summary>
    ''' Switches between the two languages by rewriting both menu texts, relabelling the controls
    ''' and saving the choice to idioma.texto for the next start; the menu text changed here is the
    ''' language state that every other bilingual branch reads.
    ''' </summary>
    Private Sub LanguageEnglishToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LanguageEnglishToolStripMenuItem.Click
        If IdiomaEspañolToolStripMenuItem.Text = "Idioma: Español" Then
            'es el Español'
            IdiomaEspañolToolStripMenuItem.Text = "Language: English"
            LanguageEnglishToolStripMenuItem.Text = "Español"
            english()
            IO.File.WriteAllText(directorio & "\idioma.texto", "English")
        ElseIf IdiomaEspañolToolStripMenuItem.Text = "Language: English" Then
            'es el English'
            IdiomaEspañolToolStripMenuItem.Text = "Idioma: Español"
            LanguageEnglishToolStripMenuItem.Text = "English"
            español()
            IO.File.WriteAllText(directorio & "\idioma.texto", "Español")
        End If
    End Sub

    Private Sub OpcionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpcionesToolStripMenuItem.Click
        If IdiomaEspañolToolStripMenuItem.Text = "Idioma: Español" Then
            'es el Español'
            Opciones.Show()
        ElseIf IdiomaEspañolToolStripMenuItem.Text = "Language: English" Then
            'es el English'
            Options.Show()
        End If
    End Sub

    ''' <summary>
    ''' Clicking the balloon or the tray icon restores the window and restarts Timer5, so the next
    ''' minimize hides it again.
    ''' </summary>
    Private Sub NotifyIcon1_BalloonTipClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.BalloonTipClicked
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Timer5.Start()
    End Sub

    Private Sub NotifyIcon1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.Click
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Timer5.Start()
    End Sub

    ''' <summary>
    ''' The leave line is appended only when salida is on and the chat file exists; Inicio is closed
    ''' on every path, including after a failed write.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If salida Then
            If IO.File.Exists(archivo) Then
                Try
                    If IdiomaEspañolToolStripMenuItem.Text = "Idioma: Español" Then
                        'es el Español'
                        IO.File.AppendAllText(archivo, traducir("--------" & usuario & _
                                                                " ha salido. " & Date.Now & _
                                                                "--------" & vbNewLine))
                    ElseIf IdiomaEspañolToolStripMenuItem.Text = "Language: English" Then
                        'es el English'
                        IO.File.AppendAllText(archivo, traducir("--------" & usuario & _
                                                                " left. " & Date.Now & _
                                                                "--------" & vbNewLine))
                    End If
                    Inicio.Close()
                Catch ex As Exception
                    Inicio.Close()
                End Try
            Else
                Inicio.Close()
            End If
        Else
            Inicio.Close()
        End If

    End Sub

    ''' <summary>
    ''' Writes the same leave line as Form1_FormClosing, but Inicio is closed only after a
    ''' successful write; an error leaves everything open, and the timer is not stopped here.
    ''' </summary>
    Private Sub Timer8_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer8.Tick
        Try
            If IdiomaEspañolToolStripMenuItem.Text = "Idioma: Español" Then
                'es el Español'
                IO.File.AppendAllText(archivo, traducir("--------" & usuario & _
                                                        " ha salido. " & Date.Now & _
                                                        "--------" & vbNewLine))
            ElseIf IdiomaEspañolToolStripMenuItem.Text = "Language: English" Then
                'es el English'
                IO.File.AppendAllText(archivo, traducir("--------" & usuario & _
                                                        " left. " & Date.Now & _
                                                        "--------" & vbNewLine))
            End If
            Inicio.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only updates the fields in memory and writes none of the setting files; because the timers
    ''' read these fields on every tick, a new chat path or user name takes effect on the next tick.
    ''' The Function has no Return, so it returns Nothing.
    ''' </summary>
    Public Function aplicaropciones(ByVal OPminimizaran As Boolean, ByVal OPnotificaciones As Boolean, ByVal OPentrada As Boolean, _
                                    ByVal OPpermanencia As Boolean, ByVal OPsalida As Boolean, ByVal OParchivo As String, _
                                    ByVal OPusuario As String)
        entrada = OPentrada
        permanencia = OPpermanencia
        salida = OPsalida
        archivo = OParchivo
        usuario = OPusuario
        minimizaran = OPminimizaran
        notificaciones = OPnotificaciones
    End Function

    ''' <summary>
    ''' Encodes text by replacing each listed character, one after another, with its own fixed
    ''' 24-character token made only of &lt; and &gt;. Because no token contains a listed character,
    ''' later replacements never alter earlier tokens, while unlisted characters, including &lt; and
    ''' &gt;, pass through unchanged. For example, the five characters of hola! become 120
    ''' characters. The parameter is untyped, so replace is called late-bound on the String that is
    ''' passed in.
    ''' </summary>
    Public Function traducir(ByVal texto)
        texto = texto.replace("a", "<>><<>>>>><<><>><<<<><>")
        texto = texto.replace("b", "<><><>><<<<<>><<><<<><>")
        texto = texto.replace("c", "<>><<<<<>><>>>><<>><>><")
        texto = texto.replace("d", "<>><>>>>>><<><<<<>><>>>")
        texto = texto.replace("e", "<>><>>>><><<>>><>>><>><")
        texto = texto.replace("f", "<<><>><>>><>>>>>>>><<<<")
        texto = texto.replace("g", "<<>><><<>><<>><<>><><<<")
        texto = texto.replace("h", "<<><<>><><<<<>><>>><<><")
        texto = texto.replace("i", "<<>><><<>>>><<<<>><>><<")
        texto = texto.replace("j", "<><<>><<>>><<>><><<><<>")
        texto = texto.replace("k", "<>><<>>><><<><<><><><<<")
        texto = texto.replace("l", "<<>><>><<><><<>>>>>><<>")
        texto = texto.replace("m", ">><>>>><<<>><<>><><>><>")
        texto = texto.replace("n", "<>><<>><>><<>><>>>><><>")
        texto = texto.replace("ñ", "<<><<>>><<><<>><<>><>><")
        texto = texto.replace("o", "<>><<>>><<>><><<<<<<><>")
        texto = texto.replace("p", ">><<>>><<>>><<><>>><<><")
        texto = texto.replace("q", "<<>><>><>>>><<><<><>>><")
        texto = texto.replace("r", ">><<<>><>><<><<>><<>>>>")
        texto = texto.replace("s", "<>><<>><>>>><<><<>><>>>")
        texto = texto.replace("t", ">><<>>><><<<>>><<>><><<")
        texto = texto.replace("u", "<<>><>>><>><><<<<<<<><>")
        texto = texto.replace("v", "<<>>><>><<>>>><<<>>><>>")
        texto = texto.replace("w", "<<>>><<<><<<><<>>><>>>>")
        texto = texto.replace("x", "<<>><<>><>>>>><<<<>>><>")
        texto = texto.replace("y", ">><<><><<>>><<<<>>><<<>")
        texto = texto.replace("z", "<<>>><>>><<<>>><<>>><<<")
        texto = texto.replace("A", ">>><<>>>>><<><>><<<<><>")
        texto = texto.replace("B", "<<><<>>>>><<><>><<<<><>")
        texto = texto.replace("C", "<><<<>>>>><<><>><<<<><>")
        texto = texto.replace("E", "<>>><>>>>><<><>><<<<><>")
        texto = texto.replace("F", "<>><>>>>>><<><>><<<<><>")
        texto = texto.replace("G", "<>><<<>>>><<><>><<<<><>")
        texto = texto.replace("H", "<>><<><>>><<><>><<<<><>")
        texto = texto.replace("I", "<>><<>><>><<><>><<<<><>")
        texto = texto.replace("J", "<>><<>>><><<><>><<<<><>")
        texto = texto.replace("K", "<>><<>>>><<<><>><<<<><>")
        texto = texto.replace("L", "<>><<>>>>>><><>><<<<><>")
        texto = texto.replace("M", "<>><<>>>>><>><>><<<<><>")
        texto = texto.replace("N", "<>><<>>>>><<<<>><<<<><>")
        texto = texto.replace("Ñ", "<>><<>>>>><<>>>><<<<><>")
        texto = texto.replace("O", "<>><<>>>>><<><<><<<<><>")
        texto = texto.replace("P", "<>><<>>>>><<><><<<<<><>")
        texto = texto.replace("Q", "<>><<>>>>><<><>>><<<><>")
        texto = texto.replace("R", "<>><<>>>>><<><>><><<><>")
        texto = texto.replace("S", "<>><<>>>>><<><>><<><><>")
        texto = texto.replace("T", "<>><<>>>>><<><>><<<>><>")
        texto = texto.replace("U", "<>><<>>>>><<><>><<<<<<>")
        texto = texto.replace("V", "<>><<>>>>><<><>><<<<>>>")
        texto = texto.replace("W", "<>><<>>>>><<><>><<<<><<")
        texto = texto.replace("D", "<<>>><><>>>><<>><>><<><")
        texto = texto.replace("X", "<<>>><<>>><<>>><<<<<>><")
        texto = texto.replace("Y", "<>><<>>>>><<<>>><<>>><<")
        texto = texto.replace("Z", "<>><<>>>>><<><>><><<><<")
        texto = texto.replace("Á", "<<>>><<<>>><<<<>><<<<><")
        texto = texto.replace("É", "<<>><>>><<<>><>>><<<<>>")
        texto = texto.replace("Í", "<<<>><<>><>>><<>>><><<>")
        texto = texto.replace("Ó", "<<<>><<<>><>>>>><<<><<>")
        texto = texto.replace("Ú", "<<<>><<>>>><<>>>>><<><<")
        texto = texto.replace("á", "><<><><>><<><<><><>>><>")
        texto = texto.replace("é", "<<>><<>><<<>>>>><<<>>>>")
        texto = texto.replace("í", "<<>>><<<>>><<<>>>><<>><")
        texto = texto.replace("ó", "<<>>><<<>>>><<<>>><>><<")
        texto = texto.replace("ú", "<<>>><<<>>>>><<<><<>>><")
        texto = texto.replace("0", "<<>><<>>>><<>>>><<<<><<")
        texto = texto.replace("1", "<>><<<<<<>>>><<>>>>>>>>")
        texto = texto.replace("2", "<>>>>>>><>>>>>>><<<>>>>")
        texto = texto.replace("3", ">>>>>>>>>>>>>>>>>><<<<<")
        texto = texto.replace("4", "<<<<<<<<<<<<<<<<<<<<<>>")
        texto = texto.replace("5", "<>>><<>><<<>><>>>><>>><")
        texto = texto.replace("6", ">>><<>><<<>>>>>><<<>><<")
        texto = texto.replace("7", "<<><<><>>>><<<>>>>><<<>")
        texto = texto.replace("8", "<<>>><<<>>>>>><<<>>>>>>")
        texto = texto.replace("9", ">>><<<<>>>><<<>>><>>>>>")
        texto = texto.replace("!", ">>><<<>>><>>>><<>>><>>>")
        texto = texto.replace("(", "<>><<>>><><>><>><<<<><>")
        texto = texto.replace(")", "<<<>><>><>><><>><<<<><>")
        texto = texto.replace("?", "<>><<>>><>><>>><>>><<>>")
        texto = texto.replace("¿", "><<<>>><>>>>><<><<<<><>")
        texto = texto.replace("¡", "<<>>><<<<>><><>><><<><>")
        texto = texto.replace(".", "<<>><><>><<>>>><<<>>>><")
        texto = texto.replace(",", "<<>><<<>>>>><<>>>>><<>>")
        texto = texto.replace(":", "<<>><<<>><<<<<>>><<<>>>")
        texto = texto.replace(" ", "<>>>>><<<<<<>>>><<<<<<>")
        ' A line break is matched only as the CR LF pair that vbNewLine stands for; a lone LF is
        ' not in the table and passes through.
        texto = texto.replace(vbNewLine, ">><>>>>>><<>><<<<<<>>><")
        texto = texto.replace("-", "<<>><<>><<>>>><<><>><<<")
        texto = texto.replace("✔", "<<>><>>>>><<<<<>><>><><")
        texto = texto.replace("/", "<><<>>>><<<<<<>><>><>><")
        Return texto
    End Function

    ''' <summary>
    ''' Reverses traducir with the same tokens in the same order, so a token changed in either
    ''' function must be changed identically in the other.
    ''' </summary>
    Public Function destraducir(ByVal texto)
        texto = texto.replace("<>><<>>>>><<><>><<<<><>", "a")
        texto = texto.replace("<><><>><<<<<>><<><<<><>", "b")
        texto = texto.replace("<>><<<<<>><>>>><<>><>><", "c")
        texto = texto.replace("<>><>>>>>><<><<<<>><>>>", "d")
        texto = texto.replace("<>><>>>><><<>>><>>><>><", "e")
        texto = texto.replace("<<><>><>>><>>>>>>>><<<<", "f")
        texto = texto.replace("<<>><><<>><<>><<>><><<<", "g")
        texto = texto.replace("<<><<>><><<<<>><>>><<><", "h")
        texto = texto.replace("<<>><><<>>>><<<<>><>><<", "i")
        texto = texto.replace("<><<>><<>>><<>><><<><<>", "j")
        texto = texto.replace("<>><<>>><><<><<><><><<<", "k")
        texto = texto.replace("<<>><>><<><><<>>>>>><<>", "l")
        texto = texto.replace(">><>>>><<<>><<>><><>><>", "m")
        texto = texto.replace("<>><<>><>><<>><>>>><><>", "n")
        texto = texto.replace("<<><<>>><<><<>><<>><>><", "ñ")
        texto = texto.replace("<>><<>>><<>><><<<<<<><>", "o")
        texto = texto.replace(">><<>>><<>>><<><>>><<><", "p")
        texto = texto.replace("<<>><>><>>>><<><<><>>><", "q")
        texto = texto.replace(">><<<>><>><<><<>><<>>>>", "r")
        texto = texto.replace("<>><<>><>>>><<><<>><>>>", "s")
        texto = texto.replace(">><<>>><><<<>>><<>><><<", "t")
        texto = texto.replace("<<>><>>><>><><<<<<<<><>", "u")
        texto = texto.replace("<<>>><>><<>>>><<<>>><>>", "v")
        texto = texto.replace("<<>>><<<><<<><<>>><>>>>", "w")
        texto = texto.replace("<<>><<>><>>>>><<<<>>><>", "x")
        texto = texto.replace(">><<><><<>>><<<<>>><<<>", "y")
        texto = texto.replace("<<>>><>>><<<>>><<>>><<<", "z")
        texto = texto.replace(">>><<>>>>><<><>><<<<><>", "A")
        texto = texto.replace("<<><<>>>>><<><>><<<<><>", "B")
        texto = texto.replace("<><<<>>>>><<><>><<<<><>", "C")
        texto = texto.replace("<>>><>>>>><<><>><<<<><>", "E")
        texto = texto.replace("<>><>>>>>><<><>><<<<><>", "F")
        texto = texto.replace("<>><<<>>>><<><>><<<<><>", "G")
        texto = texto.replace("<>><<><>>><<><>><<<<><>", "H")
        texto = texto.replace("<>><<>><>><<><>><<<<><>", "I")
        texto = texto.replace("<>><<>>><><<><>><<<<><>", "J")
        texto = texto.replace("<>><<>>>><<<><>><<<<><>", "K")
        texto = texto.replace("<>><<>>>>>><><>><<<<><>", "L")
        texto = texto.replace("<>><<>>>>><>><>><<<<><>", "M")
        texto = texto.replace("<>><<>>>>><<<<>><<<<><>", "N")
        texto = texto.replace("<>><<>>>>><<>>>><<<<><>", "Ñ")
        texto = texto.replace("<>><<>>>>><<><<><<<<><>", "O")
        texto = texto.replace("<>><<>>>>><<><><<<<<><>", "P")
        texto = texto.replace("<>><<>>>>><<><>>><<<><>", "Q")
        texto = texto.replace("<>><<>>>>><<><>><><<><>", "R")
        texto = texto.replace("<>><<>>>>><<><>><<><><>", "S")
        texto = texto.replace("<>><<>>>>><<><>><<<>><>", "T")
        texto = texto.replace("<>><<>>>>><<><>><<<<<<>", "U")
        texto = texto.replace("<>><<>>>>><<><>><<<<>>>", "V")
        texto = texto.replace("<>><<>>>>><<><>><<<<><<", "W")
        texto = texto.replace("<<>>><><>>>><<>><>><<><", "D")
        texto = texto.replace("<<>>><<>>><<>>><<<<<>><", "X")
        texto = texto.replace("<>><<>>>>><<<>>><<>>><<", "Y")
        texto = texto.replace("<>><<>>>>><<><>><><<><<", "Z")
        texto = texto.replace("<<>>><<<>>><<<<>><<<<><", "Á")
        texto = texto.replace("<<>><>>><<<>><>>><<<<>>", "É")
        texto = texto.replace("<<<>><<>><>>><<>>><><<>", "Í")
        texto = texto.replace("<<<>><<<>><>>>>><<<><<>", "Ó")
        texto = texto.replace("<<<>><<>>>><<>>>>><<><<", "Ú")
        texto = texto.replace("><<><><>><<><<><><>>><>", "á")
        texto = texto.replace("<<>><<>><<<>>>>><<<>>>>", "é")
        texto = texto.replace("<<>>><<<>>><<<>>>><<>><", "í")
        texto = texto.replace("<<>>><<<>>>><<<>>><>><<", "ó")
        texto = texto.replace("<<>>><<<>>>>><<<><<>>><", "ú")
        texto = texto.replace("<<>><<>>>><<>>>><<<<><<", "0")
        texto = texto.replace("<>><<<<<<>>>><<>>>>>>>>", "1")
        texto = texto.replace("<>>>>>>><>>>>>>><<<>>>>", "2")
        texto = texto.replace(">>>>>>>>>>>>>>>>>><<<<<", "3")
        texto = texto.replace("<<<<<<<<<<<<<<<<<<<<<>>", "4")
        texto = texto.replace("<>>><<>><<<>><>>>><>>><", "5")
        texto = texto.replace(">>><<>><<<>>>>>><<<>><<", "6")
        texto = texto.replace("<<><<><>>>><<<>>>>><<<>", "7")
        texto = texto.replace("<<>>><<<>>>>>><<<>>>>>>", "8")
        texto = texto.replace(">>><<<<>>>><<<>>><>>>>>", "9")
        texto = texto.replace(">>><<<>>><>>>><<>>><>>>", "!")
        texto = texto.replace("<>><<>>><><>><>><<<<><>", "(")
        texto = texto.replace("<<<>><>><>><><>><<<<><>", ")")
        texto = texto.replace("<>><<>>><>><>>><>>><<>>", "?")
        texto = texto.replace("><<<>>><>>>>><<><<<<><>", "¿")
        texto = texto.replace("<<>>><<<<>><><>><><<><>", "¡")
        texto = texto.replace("<<>><><>><<>>>><<<>>>><", ".")
        texto = texto.replace("<<>><<<>>>>><<>>>>><<>>", ",")
        texto = texto.replace("<<>><<<>><<<<<>>><<<>>>", ":")
        texto = texto.replace("<>>>>><<<<<<>>>><<<<<<>", " ")
        texto = texto.replace(">><>>>>>><<>><<<<<<>>><", vbNewLine)
        texto = texto.replace("<<>><<>><<>>>><<><>><<<", "-")
        texto = texto.replace("<<>><>>>>><<<<<>><>><><", "✔")
        texto = texto.replace("<><<>>>><<<<<<>><>><>><", "/")
        Return texto
    End Function

    ''' <summary>
    ''' Relabels Button1 and the menu items; the two language menu items are set by its callers, and
    ''' the Function returns Nothing.
    ''' </summary>
    Public Function español()
        Button1.Text = "Enviar"
        ArchivoToolStripMenuItem.Text = "Archivo"
        AbrirConversaciónToolStripMenuItem.Text = "Abrir Conversación"
        GuardarConversaciónToolStripMenuItem.Text = "Guardar Conversación"
        SalirToolStripMenuItem.Text = "Salir"
        ConfiguraciónToolStripMenuItem.Text = "Configuración"
        FuenteToolStripMenuItem.Text = "Fuente"
        OpcionesToolStripMenuItem.Text = "Opciones"
        AyudaToolStripMenuItem.Text = "Ayuda"
        AyudaToolStripMenuItem1.Text = "Ayuda"
        AcercaDeToolStripMenuItem.Text = "Acerca de"
    End Function

    ''' <summary>
    ''' English counterpart of español(); a control added to one needs a matching line in the other.
    ''' </summary>
    Public Function english()
        Button1.Text = "Send"
        ArchivoToolStripMenuItem.Text = "File"
        AbrirConversaciónToolStripMenuItem.Text = "Open Conversation"
        GuardarConversaciónToolStripMenuItem.Text = "Save Conversation"
        SalirToolStripMenuItem.Text = "Exit"
        ConfiguraciónToolStripMenuItem.Text = "Settings"
        FuenteToolStripMenuItem.Text = "Font"
        OpcionesToolStripMenuItem.Text = "Options"
        AyudaToolStripMenuItem.Text = "Help"
        AyudaToolStripMenuItem1.Text = "Help"
        AcercaDeToolStripMenuItem.Text = "About"
    End Function

End Class
