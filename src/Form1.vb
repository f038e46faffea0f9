' Mirrors a dBASE call log into variables of an IPS server over SOAP, and lets that server mark or
' delete voicebox messages in the log. On load, Form1 reads variable IDs from settings, builds the
' OLE DB objects, watches the table file and starts IIPSsoap.main on a background thread. Each
' change of the table runs fwatch_event, which rebuilds the voicebox and list arrays and publishes
' counts, joined strings and an HTML table through IIPSsoap.SetValue. The polling thread reads the
' same voicebox arrays by index, so an index sent by the server refers to the order of the last
' rebuild.
Imports System.Threading
Imports System.Security.Principal
Imports System.IO
Imports System.Data.OleDb

Public Class Form1

    ''' <summary>
    ''' The four voicebox arrays are parallel: index n in each describes the same log row that has a
    ''' value in column 11. After fwatch_event they hold one entry per such row, in order from the
    ''' table's last row backward. IIPSsoap.main also reads and shrinks them from its own thread.
    ''' </summary>
    Public voicebox_number(0) As String
    Public voicebox_date(0) As String
    Public voicebox_time(0) As String
    Public voicebox_fname(0) As String

    ''' <summary>
    ''' Parallel arrays for at most nine rows taken from the end of the table, which feed the HTML
    ''' list. list_type holds a code from 0 to 3 that picks the icon, or stays empty when no case
    ''' matched.
    ''' </summary>
    Public list_number(0) As String
    Public list_date(0) As String
    Public list_time(0) As String
    Public list_int_number(0) As String
    Public list_length(0) As String
    Public list_type(0) As String
    Public list_name(0) As String

    ''' <summary>
    ''' Folder of the table. With the dBASE IV driver the folder is the data source and the file
    ''' name serves as the table name, as in the SELECT below. Files of deleted messages are also
    ''' resolved inside this folder.
    ''' </summary>
    Public vb_path As String

    ''' <summary>
    ''' Used only by fwatch_event. IIPSsoap.main builds its own connections for its updates.
    ''' </summary>
    Public vb_conn As OleDbConnection
    Public vb_dev_sql As String
    Public vb_cmd As OleDbCommand
    Public vb_da As OleDbDataAdapter
    Public vb_ds As DataSet
    Public vb_dt As DataTable

    Public flag_vb_access As Boolean

    ''' <summary>
    ''' Watches only the table file. Its Changed event is raised on a worker thread, so fwatch_event
    ''' can run at the same time as the polling thread.
    ''' </summary>
    Public fwatch As FileSystemWatcher

    ''' <summary>
    ''' Created in Form1_Load. fwatch_event writes through its SetValue, and its main runs on
    ''' ips_T_thread.
    ''' </summary>
    Public ips_I_soap As FritzFonCtl.IPS.IIPSsoap
    Dim ips_T_thread As Thread
    Public ips_ip As String

    ''' <summary>
    ''' Variable IDs on the IPS server, loaded from settings in Form1_Load and zero until then. Each
    ''' one receives its value from fwatch_event through SetValue.
    ''' </summary>
    Public id_date As UShort = 0
    Public id_path As UShort = 0
    Public id_list As UShort = 0
    Public id_number As UShort = 0
    Public id_count As UShort = 0
    Public id_count_new As UShort = 0

    ''' <summary>
    ''' Written with 1 on every refresh.
    ''' </summary>
    Public id_index As UShort = 0

    ''' <summary>
    ''' IDs of the two variables whose change messages IIPSsoap.main acts on. A change of
    ''' id_idx_read marks the voicebox entry at the written index; a change of id_idx_del deletes
    ''' it.
    ''' </summary>
    Public id_idx_del As UShort = 0
    Public id_idx_read As UShort = 0

    ''' <summary>
    ''' Describe entry 0 separately: its position as "1/N", its date and its number.
    ''' </summary>
    Public id_ab_msg As UShort = 0
    Public id_ab_date As UShort = 0
    Public id_ab_number As UShort = 0

    ''' <summary>
    ''' Form1_Load has no Handles clause, so the constructor attaches it to Load after the designer
    ''' controls exist.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf Form1_Load
    End Sub

    ''' <summary>
    ''' Order matters here. The settings must be read before vb_path goes into the connection string
    ''' and the watcher. The first fwatch_event call comes only after ips_I_soap exists, because
    ''' fwatch_event writes every result through it.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Einstellungen lesen
        vb_path = My.Settings.vb_path
        id_date = My.Settings.id_date
        id_path = My.Settings.id_path
        id_list = My.Settings.id_list
        id_number = My.Settings.id_number
        id_count = My.Settings.id_count
        id_count_new = My.Settings.id_count_new
        id_index = My.Settings.id_index
        id_idx_del = My.Settings.id_idx_del
        id_idx_read = My.Settings.id_idx_read
        id_ab_msg = My.Settings.id_ab_msg
        id_ab_date = My.Settings.id_ab_date
        id_ab_number = My.Settings.id_ab_number

        ' Jet opens the folder as a dBASE IV database. The connection stays closed between
        ' refreshes; fwatch_event opens it only around Fill.
        vb_conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + vb_path + ";Extended Properties=dBASE IV;User ID=Admin;Password=")
        vb_dev_sql = "SELECT * FROM FritzFon.dbf;"
        vb_cmd = New OleDbCommand(vb_dev_sql, vb_conn)
        vb_da = New OleDbDataAdapter(vb_cmd)
        vb_ds = New DataSet()

        ' Jede Änderung der Anrufliste veröffentlicht sie neu.
        fwatch = New FileSystemWatcher(vb_path, "FritzFon.dbf")
        AddHandler fwatch.Changed, AddressOf fwatch_event
        fwatch.EnableRaisingEvents = True

        ' The IPS thread runs until the process ends; it keeps no program alive on its own.
        ips_I_soap = New IPS.IIPSsoap(Me)
        ' main never returns, so this thread polls the server for the whole life of the process.
        ips_T_thread = New Thread(AddressOf ips_I_soap.main)
        ips_T_thread.IsBackground = True
        ips_T_thread.Start()

        AddHandler tray.MouseClick, AddressOf tray_MouseClick

        ' Publishes the current log once at start, since the watcher only reports later changes.
        fwatch_event(fwatch, Nothing)
    End Sub

    ''' <summary>
    ''' Rebuilds every array from the whole table and republishes all values, so repeated Changed
    ''' events only repeat the same work. Rows are read from the last one backward. Each row with a
    ''' value in column 11 is appended to the voicebox arrays, and the first nine rows visited also
    ''' go to the list arrays.
    ''' </summary>
    Public Sub fwatch_event(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs)
        Dim voicebox_str_date As String
        Dim voicebox_str_number As String
        Dim voicebox_str_fname As String
        Dim voicebox_str_single_date As String
        Dim count_new As Integer
        Dim count As Integer
        Dim i As Integer
        Dim row As DataRow
        Dim row_index As Integer
        Dim ex As Exception

        Dim list_str_icon As String
        Dim list_str_duration As String

        Try
            ' Each array restarts with one spare slot. The loop fills the spare slot and then adds
            ' a new one, so Length stays one above the number of filled entries.
            ReDim voicebox_number(0)
            ReDim voicebox_date(0)
            ReDim voicebox_time(0)
            ReDim voicebox_fname(0)
            ReDim list_number(0)
            ReDim list_date(0)
            ReDim list_time(0)
            ReDim list_int_number(0)
            ReDim list_length(0)
            ReDim list_type(0)
            ReDim list_name(0)

            vb_conn.Open()
            ' Clear empties the earlier result, so Fill does not add the new rows to the old ones.
            vb_ds.Clear()
            vb_da.Fill(vb_ds, "FritzFon.dbf")
            vb_conn.Close()

            ' Fill named its table after the file, and it is the only table in the set, so index 0
            ' is that table.
            vb_dt = vb_ds.Tables(0)

            ' row_index runs from the last row down to 0 while i counts up, so i = 0 reads the
            ' table's last row. With 12 rows, i = 0 reads row 11 and i = 11 reads row 0.
            row_index = vb_dt.Rows.Count - 1

            For i = 0 To vb_dt.Rows.Count - 1
                row = vb_dt.Rows(row_index)
                ' A value in column 11 marks a row as a voicebox message; its number, date, time
                ' and file go to slot count. A value of 4 in column 2 also adds the message to
                ' count_new.
                If Not IsDBNull(row(11)) Then
                    voicebox_number(count) = row(4)
                    voicebox_date(count) = row(0)
                    voicebox_time(count) = row(1)
                    voicebox_fname(count) = row(11)
                    ReDim Preserve voicebox_number(voicebox_number.Length)
                    ReDim Preserve voicebox_date(voicebox_date.Length)
                    ReDim Preserve voicebox_time(voicebox_time.Length)
                    ReDim Preserve voicebox_fname(voicebox_fname.Length)
                    count += 1
                    If row(2) = 4 Then
                        count_new += 1
                    End If
                End If
                ' Only the first nine rows visited (i from 0 to 8) enter the list, and i is also
                ' their slot. With 5 rows the list keeps all 5; with 12 it keeps the table's last
                ' 9.
                If i <= 8 Then
                    list_number(i) = row(4)
                    list_date(i) = row(0)
                    list_time(i) = row(1)
                    list_int_number(i) = row(3)
                    list_length(i) = row(6)
                    If Not IsDBNull(row(5)) Then
                        list_name(i) = row(5)
                    Else
                        list_name(i) = "Unbekannt"
                    End If
                    ' The type is chosen from columns 2 and 9 together. The value 2 in column 2
                    ' gives type 3 whatever column 9 holds. A combination not listed here leaves
                    ' the slot without a type.
                    If row(2) = 4 And row(9) = 13456 Then
                        list_type(i) = 0
                    ElseIf row(2) = 5 And row(9) = 13456 Then
                        list_type(i) = 0

                    ElseIf row(2) = 1 And row(9) = 13456 Then
                        list_type(i) = 0

                    ElseIf row(2) = 3 And row(9) = 13456 Then
                        list_type(i) = 1
                    ElseIf row(2) = 3 And row(9) = 13466 Then
                        list_type(i) = 2
                    ElseIf row(2) = 2 Then
                        list_type(i) = 3

                    End If
                    ' Grows the list arrays only for rows that entered the list, keeping the same
                    ' spare-slot rule as the voicebox arrays.
                    ReDim Preserve list_number(list_number.Length)
                    ReDim Preserve list_date(list_date.Length)
                    ReDim Preserve list_time(list_time.Length)
                    ReDim Preserve list_int_number(list_int_number.Length)
                    ReDim Preserve list_length(list_length.Length)
                    ReDim Preserve list_type(list_type.Length)
                    ReDim Preserve list_name(list_name.Length)
                End If
                row_index -= 1
            Next
        Catch ex
            ' A connection left open by a failed Fill could not be opened by the next event.
            vb_conn.Close()
        Finally
            ' Length - 2 drops the trailing spare slot, also when an error ended the reading early.
            ' With no voicebox rows the arrays end up empty, and the Length checks below see zero.
            ReDim Preserve voicebox_number(voicebox_number.Length - 2)
            ReDim Preserve voicebox_date(voicebox_date.Length - 2)
            ReDim Preserve voicebox_time(voicebox_time.Length - 2)
            ReDim Preserve voicebox_fname(voicebox_fname.Length - 2)
            ReDim Preserve list_number(list_number.Length - 2)
            ReDim Preserve list_date(list_date.Length - 2)
            ReDim Preserve list_time(list_time.Length - 2)
            ReDim Preserve list_int_number(list_int_number.Length - 2)
            ReDim Preserve list_length(list_length.Length - 2)
            ReDim Preserve list_type(list_type.Length - 2)
            ReDim Preserve list_name(list_name.Length - 2)

        End Try

        ' count_new, the literal 1 and Length are all Integer, so SetValue writes them as integer
        ' variables.
        ips_I_soap.SetValue(id_count_new, count_new)
        ips_I_soap.SetValue(id_index, 1)

        ' The separate fields describe entry 0, the first voicebox row found from the end of the
        ' table. With three messages, id_ab_msg becomes "1/3".
        If voicebox_number.Length > 0 Then
            ips_I_soap.SetValue(id_ab_msg, "1/" + voicebox_number.Length.ToString())
            ' The date string is read as year in characters 0-3, month in 4-5 and day in 6-7, and
            ' the time as hours, minutes and seconds in pairs. These are rebuilt as dd.MM.yyyy
            ' HH:mm:ss. A shorter string makes Substring throw out of this method.
            ips_I_soap.SetValue(id_ab_date, voicebox_date(0).Substring(6, 2) + "." + voicebox_date(0).Substring(4, 2) + "." + voicebox_date(0).Substring(0, 4) + " " + voicebox_time(0).Substring(0, 2) + ":" + voicebox_time(0).Substring(2, 2) + ":" + voicebox_time(0).Substring(4, 2))
            ips_I_soap.SetValue(id_ab_number, voicebox_number(0))
        Else
            ips_I_soap.SetValue(id_ab_msg, "0/0")
            ips_I_soap.SetValue(id_ab_date, "-")
            ips_I_soap.SetValue(id_ab_number, "-")
        End If

        voicebox_str_date = ""
        voicebox_str_number = ""
        voicebox_str_fname = ""

        ' Joins each voicebox array with "|" in array order, so the three strings line up entry by
        ' entry. Three messages give "a|b|c" once the trailing separator is cut below.
        For i = 0 To voicebox_number.Length - 1
            voicebox_str_number = voicebox_str_number + voicebox_number(i) + "|"
            voicebox_str_fname = voicebox_str_fname + voicebox_fname(i) + "|"
            voicebox_str_single_date = voicebox_date(i).Substring(6, 2) + "." + voicebox_date(i).Substring(4, 2) + "." + voicebox_date(i).Substring(0, 4) + " " + voicebox_time(i).Substring(0, 2) + ":" + voicebox_time(i).Substring(2, 2) + ":" + voicebox_time(i).Substring(4, 2)
            voicebox_str_date = voicebox_str_date + voicebox_str_single_date + "|"
        Next

        ' With no messages the strings stay empty and have no separator to cut, so the cut runs
        ' only when at least one entry was added.
        If voicebox_number.Length > 0 Then
            voicebox_str_date = voicebox_str_date.Substring(0, voicebox_str_date.Length - 1)
            voicebox_str_number = voicebox_str_number.Substring(0, voicebox_str_number.Length - 1)
            voicebox_str_fname = voicebox_str_fname.Substring(0, voicebox_str_fname.Length - 1)
        End If

        ips_I_soap.SetValue(id_date, voicebox_str_date)
        ips_I_soap.SetValue(id_number, voicebox_str_number)
        ips_I_soap.SetValue(id_path, voicebox_str_fname)
        ' id_count gets the number of messages as an integer. The strings in id_date, id_number
        ' and id_path split into that many parts.
        ips_I_soap.SetValue(id_count, voicebox_number.Length)

        ' voicebox_str_number is reused as the HTML buffer; its joined value was already written
        ' above.
        voicebox_str_number = "<table width='95%' align='center'><tr><td></td><td><b>Datum</b></td><td><b>Rufnummer</b></td><td><b>Kontakt</b></td><td><b>Nebenstelle</b></td><td><b>Nachricht</b></td></tr>"

        ' The list arrays hold at most nine entries, so the exit at i = 9 guards that same limit.
        For i = 0 To list_number.Length - 1
            If i = 9 Then
                Exit For
            End If
            list_str_icon = ""
            ' list_type holds digits as strings, which are converted when compared against these
            ' numeric cases.
            Select Case list_type(i)
                Case 0
                    list_str_icon = "<img src=/user/fritz/Callinfailed.png>"
                Case 1
                    list_str_icon = "<img src=/user/fritz/Callinfailed.png>"
                Case 2
                    list_str_icon = "<img src=/user/fritz/Callin.png>"
                Case 3
                    list_str_icon = "<img src=/user/fritz/Callout.png>"
            End Select

            ' Same date reshaping as for the voicebox fields. voicebox_str_date is reused as
            ' scratch space for the row's date.
            voicebox_str_date = list_date(i).Substring(6, 2) + "." + list_date(i).Substring(4, 2) + "." + list_date(i).Substring(0, 4) + " " + list_time(i).Substring(0, 2) + ":" + list_time(i).Substring(2, 2) + ":" + list_time(i).Substring(4, 2)
            ' list_length is a string compared as a number. Durations of 60 seconds or more show
            ' the minutes and the remaining seconds, so 75 becomes "01:15" and 135 "02:15". Zero or
            ' less shows a plain 00:00 without bold.
            If list_length(i) > 0 Then
                If list_length(i) < 60 Then
                    list_str_duration = "<b>00:" + list_length(i) + "</b>"
                Else
                    list_str_duration = "<b>" + (list_length(i) \ 60).ToString("00") + ":" + (list_length(i) Mod 60).ToString() + "</b>"
                End If
                ' Texts from the log are HTML-encoded before they enter the table. The icon and
                ' the duration are built here and inserted as markup.
                voicebox_str_number = voicebox_str_number + "<tr><td>" + list_str_icon + "</td><td>" + System.Net.WebUtility.HtmlEncode(voicebox_str_date) + "</td><td>" + System.Net.WebUtility.HtmlEncode(list_number(i)) + "</td><td>" + System.Net.WebUtility.HtmlEncode(list_name(i)) + "<td>" + System.Net.WebUtility.HtmlEncode(list_int_number(i)) + "</td><td>" + list_str_duration + "</td></tr>"
            Else
                list_str_duration = "00:00"
                voicebox_str_number = voicebox_str_number + "<tr><td>" + list_str_icon + "</td><td>" + System.Net.WebUtility.HtmlEncode(voicebox_str_date) + "</td><td>" + System.Net.WebUtility.HtmlEncode(list_number(i)) + "</td><td>" + System.Net.WebUtility.HtmlEncode(list_name(i)) + "<td>" + System.Net.WebUtility.HtmlEncode(list_int_number(i)) + "</td><td>" + list_str_duration + "</td></tr>"
            End If
        Next i

        voicebox_str_number = voicebox_str_number + "</table>"

        ' The whole table goes to id_list as one string.
        ips_I_soap.SetValue(id_list, voicebox_str_number)

    End Sub

    ''' <summary>
    ''' Only a right click opens the context menu; other buttons do nothing.
    ''' </summary>
    Private Sub tray_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Select Case e.Button
            ' starte Kontextmenü
            Case Windows.Forms.MouseButtons.Right
                ' wenn rechte Maustaste gedrückt, zeige Kontextmenü
                traymenu.Show()
        End Select

    End Sub

    ''' <summary>
    ''' Menu items are told apart by their Name, not by their displayed text.
    ''' </summary>
    Private Sub traymenu_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles traymenu.ItemClicked
        Dim clickeditem As String
        ' Namen des angewählten Menüelements lesen und in String schreiben
        clickeditem = e.ClickedItem.Name

        Select Case clickeditem
            ' Angewähltes Item auswerten
            Case "close_item"
                ' Hiding the icon first removes it from the notification area before the process
                ' ends.
                tray.Visible = False
                ' Beenden angewählt, also Programm beenden
                Me.Finalize()
                System.GC.WaitForPendingFinalizers()
                ' Ends the process with exit code 0, which also stops the background polling
                ' thread.
                Environment.Exit(0)

        End Select
    End Sub

End Class

Namespace IPS
    ''' <summary>
    ''' Bridges the program and the IPS server. One service proxy handles the message session and
    ''' the other reads and writes variables. main runs on the thread Form1 starts and works on the
    ''' form's arrays, while fwatch_event calls SetValue.
    ''' </summary>
    Public Class IIPSsoap

        ''' <summary>
        ''' The form whose voicebox arrays and variable IDs main reads, passed in once by the
        ''' constructor.
        ''' </summary>
        Private MeFrm As Form1
        Private voicebox_update_cmd_parameter As OleDbParameter = New OleDbParameter()

        Private ips_I_soap As IIPSSOAPServerservice.IIPSSOAPServerservice
        Private ips_I_vms As IIPSVariableManagerservice.IIPSVariableManagerservice
        ''' <summary>
        ''' Session ID from StartSession. Every GetSessionMessages call uses it, and the error path
        ''' replaces it when the server reports it as invalid.
        ''' </summary>
        Private ips_C_str_id As String


        Sub New(ByRef frm As Form1)
            MeFrm = frm
            ips_I_soap = New IIPSSOAPServerservice.IIPSSOAPServerservice
            ips_I_vms = New IIPSVariableManagerservice.IIPSVariableManagerservice
        End Sub

        ''' <summary>
        ''' Runs an endless loop. It fetches the session's messages, takes the first one ChkMsgID
        ''' accepts, reads the variable that sent it, and acts when the sender is id_idx_read or
        ''' id_idx_del. Any exception shows a message box, and the loop then continues.
        ''' </summary>
        Sub main()
            Dim ips_C_tims_msg() As IIPSSOAPServerservice.TIPSMessage
            Dim ips_C_tims_var As IIPSVariableManagerservice.TIPSVariable
            Dim ips_C_tims_find As Integer

            Dim vb_conn As OleDbConnection
            Dim vb_da As OleDbDataAdapter
            Dim vb_sql As String
            Dim row_num As Integer
            Dim vb_cmdbuilder As OleDbCommandBuilder
            Dim vb_cmd As OleDbCommand
            Dim update_sql As String

            Dim vb_conn_del As OleDbConnection
            Dim vb_da_del As OleDbDataAdapter
            Dim vb_sql_del As String
            Dim row_num_del As Integer
            Dim vb_cmdbuilder_del As OleDbCommandBuilder
            Dim vb_cmd_del As OleDbCommand
            Dim update_sql_del As String

            Dim vb_del_file_path As String
            Dim i As Integer

            ' A server that can't be reached yet leaves no session: the loop's error path starts one.
            Try
                ips_C_str_id = ips_I_soap.StartSession(IIPSSOAPServerservice.TIPSFilterType.ftExcludeFilter)
            Catch ex As Exception
            End Try
            Do
                Try

                    ips_C_tims_msg = ips_I_soap.GetSessionMessages(ips_C_str_id)
                    ' FindIndex returns the first message ChkMsgID accepts, or -1 when none does,
                    ' so each pass handles at most one message.
                    ips_C_tims_find = Array.FindIndex(ips_C_tims_msg, AddressOf ChkMsgID)
                    If ips_C_tims_find >= 0 Then
                        ' The sending variable holds an index into the voicebox arrays, read below
                        ' as ValueInteger.
                        ips_C_tims_var = ips_I_vms.GetVariable(ips_C_tims_msg(ips_C_tims_find).SenderID)
                        ' The sender ID is compared with the form's two IDs. A sender that matches
                        ' neither is read and then ignored.
                        Select Case ips_C_tims_msg(ips_C_tims_find).SenderID
                            Case MeFrm.id_idx_read
                                vb_conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + MeFrm.vb_path + ";Extended Properties=dBASE IV;User ID=Admin;Password=")
                                vb_sql = "SELECT * FROM FritzFon.dbf;"
                                vb_cmd = New OleDbCommand(vb_sql, vb_conn)
                                vb_da = New OleDbDataAdapter(vb_cmd)
                                ' row_num indexes the voicebox arrays as left by the last rebuild,
                                ' so 0 is the entry published in the id_ab fields.
                                row_num = ips_C_tims_var.VariableValue.ValueInteger
                                vb_conn.Open()
                                vb_cmdbuilder = New OleDbCommandBuilder(vb_da)
                                ' OLE DB binds ? markers by position, so DATUM must be added
                                ' before ZEIT; the parameter names are not used. The row is
                                ' matched by date and time only, so every row with that pair is
                                ' marked.
                                update_sql = "UPDATE FritzFon.dbf SET CALLMODE = '5' WHERE DATUM = ? AND ZEIT = ?"
                                vb_cmd = New OleDbCommand(update_sql, vb_conn)
                                ' If(..., "") passes an empty string for a slot that a delete has
                                ' cleared to Nothing.
                                vb_cmd.Parameters.AddWithValue("@DATUM", If(MeFrm.voicebox_date(row_num), ""))
                                vb_cmd.Parameters.AddWithValue("@ZEIT", If(MeFrm.voicebox_time(row_num), ""))
                                vb_cmd.ExecuteNonQuery()
                                vb_conn.Close()

                            Case MeFrm.id_idx_del
                                vb_conn_del = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + MeFrm.vb_path + ";Extended Properties=dBASE IV;User ID=Admin;Password=")
                                vb_sql_del = "SELECT * FROM FritzFon.dbf;"
                                vb_cmd_del = New OleDbCommand(vb_sql_del, vb_conn_del)
                                vb_da_del = New OleDbDataAdapter(vb_cmd_del)
                                row_num_del = ips_C_tims_var.VariableValue.ValueInteger
                                vb_conn_del.Open()
                                vb_cmdbuilder_del = New OleDbCommandBuilder(vb_da_del)
                                ' Clears the file column instead of removing the row, so the call
                                ' stays in the log. The next rebuild then no longer counts it as a
                                ' voicebox row.
                                update_sql_del = "UPDATE FritzFon.dbf SET DATEI = '' WHERE DATUM = ? AND ZEIT = ?"
                                vb_cmd_del = New OleDbCommand(update_sql_del, vb_conn_del)
                                vb_cmd_del.Parameters.AddWithValue("@DATUM", If(MeFrm.voicebox_date(row_num_del), ""))
                                vb_cmd_del.Parameters.AddWithValue("@ZEIT", If(MeFrm.voicebox_time(row_num_del), ""))

                                ' GetFileName keeps only the last part of the stored path, so a
                                ' stored "a\b\c" is looked up as c directly inside vb_path.
                                vb_del_file_path = Path.Combine(MeFrm.vb_path, Path.GetFileName(MeFrm.voicebox_fname(row_num_del)))

                                ' A missing or locked file does not stop the delete; the table is
                                ' still updated afterwards.
                                Try
                                    ' Datei löschen
                                    File.Delete(vb_del_file_path)
                                Catch ex As Exception
                                End Try

                                ' Removes entry row_num_del by shifting later entries down one
                                ' place and then shrinking the arrays. With four entries and
                                ' row_num_del = 1, entries 2 and 3 move to slots 1 and 2, and the
                                ' length becomes 3.
                                Array.Clear(MeFrm.voicebox_date, row_num_del, 1)
                                Array.Clear(MeFrm.voicebox_time, row_num_del, 1)
                                Array.Clear(MeFrm.voicebox_number, row_num_del, 1)
                                Array.Clear(MeFrm.voicebox_fname, row_num_del, 1)

                                If row_num_del < MeFrm.voicebox_number.Length - 1 Then
                                    For i = row_num_del To MeFrm.voicebox_number.Length - 2
                                        MeFrm.voicebox_number(i) = MeFrm.voicebox_number(i + 1)
                                        MeFrm.voicebox_date(i) = MeFrm.voicebox_date(i + 1)
                                        MeFrm.voicebox_time(i) = MeFrm.voicebox_time(i + 1)
                                        MeFrm.voicebox_fname(i) = MeFrm.voicebox_fname(i + 1)
                                    Next i
                                End If

                                ' A single-entry array is reset to one empty slot rather than
                                ' shrunk to zero.
                                If MeFrm.voicebox_number.Length > 1 Then
                                    ReDim Preserve MeFrm.voicebox_number(MeFrm.voicebox_number.Length - 2)
                                    ReDim Preserve MeFrm.voicebox_date(MeFrm.voicebox_date.Length - 2)
                                    ReDim Preserve MeFrm.voicebox_time(MeFrm.voicebox_time.Length - 2)
                                    ReDim Preserve MeFrm.voicebox_fname(MeFrm.voicebox_fname.Length - 2)
                                Else
                                    ReDim MeFrm.voicebox_number(0)
                                    ReDim MeFrm.voicebox_date(0)
                                    ReDim MeFrm.voicebox_time(0)
                                    ReDim MeFrm.voicebox_fname(0)
                                End If

                                ' The log changes last: the watcher's rebuild then follows this
                                ' shift instead of racing it.
                                vb_cmd_del.ExecuteNonQuery()
                                vb_conn_del.Close()

                        End Select

                    End If
                Catch ex As Exception
                    ' A read or delete that failed while its connection was open closes it here.
                    If vb_conn IsNot Nothing Then vb_conn.Close()
                    If vb_conn_del IsNot Nothing Then vb_conn_del.Close()
                    ' The message box blocks this loop until it is closed. Afterwards a lost
                    ' session is replaced; a server that can't be reached or a failed restart is
                    ' ignored, so the next pass tries again.
                    MessageBox.Show("Fehler im IPS-COM-Thread:" + vbCrLf + ex.Message + vbCrLf + If(ex.InnerException Is Nothing, "", ex.InnerException.ToString()), "Fehler", MessageBoxButtons.OK)
                    Try
                        If Not ips_I_soap.IsSessionValid(ips_C_str_id) Then
                            ips_C_str_id = ips_I_soap.StartSession(IIPSSOAPServerservice.TIPSFilterType.ftExcludeFilter)
                        End If
                    Catch ex2 As Exception
                    End Try
                End Try
            Loop
        End Sub

        ''' <summary>
        ''' Chooses the write call from the runtime type of VarValue: Integer, Double, String or
        ''' Boolean. Any other type, such as UShort or Long, writes nothing yet still returns True.
        ''' False means the chosen write threw.
        ''' </summary>
        Function SetValue(ByVal VariableID As UInt16, ByVal VarValue As Object) As Boolean

            Try
                Select Case VarType(VarValue)
                    Case vbInteger
                        ips_I_vms.WriteVariableInteger(VariableID, VarValue)
                    Case vbDouble
                        ips_I_vms.WriteVariableFloat(VariableID, VarValue)
                    Case vbString
                        ips_I_vms.WriteVariableString(VariableID, VarValue)
                    Case vbBoolean
                        ips_I_vms.WriteVariableBoolean(VariableID, VarValue)
                End Select
                Return True
            Catch ex As Exception
                Return False
            End Try

        End Function

        ''' <summary>
        ''' Predicate for Array.FindIndex in main. It accepts only messages whose Message field
        ''' equals 10603.
        ''' </summary>
        Private Function ChkMsgID(ByVal Msg As IIPSSOAPServerservice.TIPSMessage) As Boolean
            If Msg.Message = 10603 Then
                Return True
            End If
            Return False
        End Function

    End Class
End Namespace
