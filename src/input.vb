''' <summary>
''' Backs up the device's third-party modules into Backup\&lt;name&gt; under the startup folder. OK
''' calls backup, which checks the name, deletes every .cod file in the startup folder and switches
''' the radio off. It then lists modules with "dir -1", filters and counts them, saves each one
''' through the loader into the folder and draws the percentage on Form1's progress bar. After that
''' it writes backup.alx and backup.jad. The filter is shared by all three passes: a name containing
''' "net_rim" is kept only if it is in lookupTable, and a name in ignoretable is always dropped.
''' input_Load fills both tables. makealx must run before MakeJad, because makealx writes the
''' temporary listing that MakeJad reads and then deletes.
''' </summary>
Public Class input

    Private jl As New JavaLoader
    Private lang As New language
    ''' <summary>
    ''' This is a single shared value for both Hashtables, which act as sets where only the keys are
    ''' looked up.
    ''' </summary>
    Private dummyObject = New Object()
    ''' <summary>
    ''' Names containing "net_rim" that are still backed up. Filled in input_Load.
    ''' </summary>
    Private lookupTable As New Hashtable()
    ''' <summary>
    ''' Set by backup and again by MakeJad. makealx reads it to place backup.alx.
    ''' </summary>
    Private backuploc As String
    ''' <summary>
    ''' Names that are never backed up. It includes "Name" and a run of dashes, so lines that
    ''' consist of those strings are skipped like module names.
    ''' </summary>
    Private ignoretable As New Hashtable()

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click


        If Me.TextBox1.Text Is Nothing Then
            MsgBox(lang.BackupName, MsgBoxStyle.Exclamation)
        Else
            backup()
        End If

    End Sub

    Private Sub backup()

        Dim text As String = Me.TextBox1.Text
        ' A name phone1 gives <StartupPath>\Backup\phone1. An empty name leaves only the base
        ' folder, which the next check rejects.
        backuploc = Application.StartupPath & "\Backup\" & text

        Dim g As System.Drawing.Graphics

        ' Text is drawn directly onto the progress bar through this Graphics object. It is
        ' disposed on both exits of this method.
        g = Form1.ProgressBar1.CreateGraphics


        If backuploc = (Application.StartupPath & "\Backup\") Then
            MsgBox(lang.BackupName, MsgBoxStyle.Exclamation)
        ElseIf IO.Directory.Exists(backuploc) Then
            MsgBox(lang.folderexists, MsgBoxStyle.Exclamation)
            Me.TextBox1.Clear()
        Else
            ' The dialog closes first, then Form1 is switched to the event log view with a reset
            ' progress bar.
            Me.Close()
            Form1.ReadSysBox.Visible = False
            Form1.EventLogBox.Clear()
            Form1.EventLogBox.Show()
            Form1.Panel1.Visible = False
            Form1.SaveButton.Visible = False
            Form1.SaveButtonEventLog.Visible = False
            Me.TextBox1.Visible = True
            Me.TextBox1.Text = ""
            Form1.ProgressBar1.Visible = True
            Form1.ProgressBar1.Minimum = 0
            Form1.ProgressBar1.Value = 0

            ' Every .cod file in the startup folder is deleted before the device is read.
            Dim files() As String = IO.Directory.GetFiles(Application.StartupPath, "*.cod")
            For Each codfile As String In files
                IO.File.Delete(codfile)
            Next

            MsgBox(lang.Flash)
            ' The radio stays off for the whole transfer. It is switched back on at the early exit
            ' and at the end of the method.
            jl.killradio()
            ' Each line of the one-column listing is treated as one module name.
            Dim codlist() As String =
              System.Text.RegularExpressions.Regex.Split(jl.output("dir -1"), System.Environment.NewLine)

            ' The counter starts at 1, so it ends one above the number of kept modules: 3 kept
            ' give 4, and a result of 1 means none were found.
            Dim cod_counter As Integer = 1
            For Each line In codlist

                ' Count number of *.cod 
                ' minus unwanted ones such as net_rim_* etc.

                If line.Contains("net_rim") OrElse line.Length = 0 Then

                    ' Empty lines and "net_rim" names are skipped unless whitelisted. An empty
                    ' line could only pass if lookupTable had an empty key.
                    If Not lookupTable.ContainsKey(line) Then
                        Continue For
                    End If

                End If

                ' This check runs after the whitelist, so a name in both tables is still dropped.
                If ignoretable.ContainsKey(line) Then
                    Continue For
                Else

                    cod_counter += 1

                End If

            Next

            If cod_counter = 1 Then

                MsgBox("No 3rd Party Apps Found.", MsgBoxStyle.Exclamation, "None Found")
                jl.onradio()
                g.Dispose()
                Exit Sub
            End If

            ' Form1 grows in steps of 10 until it is at least 626 wide: 600 becomes 630.
            While Form1.Width < 626
                Form1.Width += 10
            End While

            Form1.Compact.Visible = True

            IO.Directory.CreateDirectory(backuploc)

            ' The copy placed in the backup folder is deleted again after the .alx and .jad files
            ' are written.
            IO.File.Copy("javaloader.exe", backuploc & "\javaloader.exe")

            ' With 3 modules the maximum is 4, so the loop leaves the bar at 3, and the lines
            ' after the loop set it to 4 and draw 100%.
            Form1.ProgressBar1.Maximum = cod_counter
            Dim saved As Boolean = True
            Dim percentFont As New Font("Verdana", 8, FontStyle.Bold)

            For Each line In codlist


                If line.Contains("net_rim") OrElse line.Length = 0 Then

                    If Not lookupTable.ContainsKey(line) Then
                        Continue For
                    End If

                End If

                ' Don't include these files in backup, otherwise we never get back to factory state
                If ignoretable.ContainsKey(line) Then
                    Continue For
                End If

                ' Each save runs with the backup folder as its working directory. And does not
                ' short-circuit and the save is on its left, so every module is still attempted
                ' after a failure, and saved stays False from then on.
                saved = jl.RunCommand("save " & line & ".cod", backuploc & "\") And saved
                Form1.EventLogBox.Text += line & ".cod"
                Form1.EventLogBox.Text += vbNewLine
                Form1.ProgressBar1.Value += 1

                ' Integer division: value 2 of maximum 4 gives 2*100\4 = 50, shown as "50%".
                Dim percentage = (Form1.ProgressBar1.Value * 100 \ Form1.ProgressBar1.Maximum) & "%"

                g.DrawString(percentage, percentFont, Brushes.Black, 170, 4)

            Next

            Form1.ProgressBar1.Value = Form1.ProgressBar1.Maximum
            g.DrawString("100%", percentFont, Brushes.Black, 170, 4)
            percentFont.Dispose()

            ' The order matters: makealx writes read_temp.txt, which MakeJad then reads and
            ' deletes.
            makealx()

            MakeJad(text)


            If IO.File.Exists(backuploc & "\javaloader.exe") Then
                IO.File.Delete(backuploc & "\javaloader.exe")
            End If

            ' The completion message appears only if every save exited with code 0. Otherwise
            ' nothing is shown.
            If saved Then MsgBox(lang.BackupCompleteText)

        End If


        ' This is reached on every path except the no-apps exit, including the name errors, where
        ' the radio was never switched off.
        jl.onradio()
        g.Dispose()
    End Sub

    Private Sub input_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lang.Load()
        ' Whitelist 
        lookupTable.Add("net_rim_bb_qm_aim_resource_en", dummyObject)
        lookupTable.Add("net_rim_bb_qm_aim", dummyObject)
        lookupTable.Add("net_rim_bb_appworld", dummyObject)
        lookupTable.Add("net_rim_bb_appworld_resource_en", dummyObject)
        lookupTable.Add("net_rim_bb_appworld_barcode", dummyObject)
        lookupTable.Add("net_rim_bb_facebook_resource_large", dummyObject)
        lookupTable.Add("net_rim_bb_facebook_resource_en", dummyObject)
        lookupTable.Add("net_rim_bb_facebook_resource", dummyObject)
        lookupTable.Add("net_rim_bb_facebook_lib", dummyObject)
        lookupTable.Add("net_rim_bb_facebook", dummyObject)
        lookupTable.Add("net_rim_bb_flickr", dummyObject)
        lookupTable.Add("net_rim_bb_flickr_help_html_de", dummyObject)
        lookupTable.Add("net_rim_bb_flickr_resource_it", dummyObject)
        lookupTable.Add("net_rim_bb_flickr_resource_fr", dummyObject)
        lookupTable.Add("net_rim_bb_flickr_resource_es", dummyObject)
        lookupTable.Add("net_rim_bb_flickr_resource_en", dummyObject)
        lookupTable.Add("net_rim_bb_flickr_resource_de", dummyObject)
        lookupTable.Add("net_rim_bb_flickr_help_wml_it", dummyObject)
        lookupTable.Add("net_rim_bb_flickr_help_wml_fr", dummyObject)
        lookupTable.Add("net_rim_bb_flickr_help_wml_es", dummyObject)
        lookupTable.Add("net_rim_bb_flickr_help_wml_en", dummyObject)
        lookupTable.Add("net_rim_bb_flickr_help_wml_de", dummyObject)
        lookupTable.Add("net_rim_bb_flickr_help_html_it", dummyObject)
        lookupTable.Add("net_rim_bb_flickr_help_html_fr", dummyObject)
        lookupTable.Add("net_rim_bb_flickr_help_html_en", dummyObject)
        lookupTable.Add("net_rim_bb_flickr_help_html_es", dummyObject)
        lookupTable.Add("net_rim_bb_qm_google_resource_en", dummyObject)
        lookupTable.Add("net_rim_bb_qm_google", dummyObject)
        lookupTable.Add("net_rim_bb_myspace", dummyObject)
        lookupTable.Add("net_rim_bb_myspace_resources_large", dummyObject)
        lookupTable.Add("net_rim_bb_myspace_resources", dummyObject)
        lookupTable.Add("net_rim_bb_myspace_resource_en", dummyObject)
        lookupTable.Add("net_rim_bb_myspace_lib", dummyObject)
        lookupTable.Add("net_rim_bb_twitter", dummyObject)
        lookupTable.Add("net_rim_bb_twitter_resources_small", dummyObject)
        lookupTable.Add("net_rim_bb_twitter_resources_large", dummyObject)
        lookupTable.Add("net_rim_bb_twitter_resource_en", dummyObject)
        lookupTable.Add("net_rim_bb_twitter_lib", dummyObject)
        lookupTable.Add("net_rim_bb_qm_msn_resource_en", dummyObject)
        lookupTable.Add("net_rim_bb_qm_msn", dummyObject)
        lookupTable.Add("net_rim_bb_qm_yahoo_resource_en", dummyObject)
        lookupTable.Add("net_rim_bb_qm_yahoo", dummyObject)

        ' Blacklist (return to factory state)
        ignoretable.Add("com_bb_mds_runtime_launcher", dummyObject)
        ignoretable.Add("com_bb_mds_default_launcher", dummyObject)
        ignoretable.Add("SecurIDLib", dummyObject)
        ignoretable.Add("RimGanInjector", dummyObject)
        ignoretable.Add("---------------------------------------------", dummyObject)
        ignoretable.Add("Name", dummyObject)


    End Sub

    Public Sub makealx()

        ' The full "dir" listing, not the one-column "dir -1", is kept in the local application
        ' data folder so MakeJad can read it too.
        Dim tempWriter As IO.StreamWriter = IO.File.CreateText(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\read_temp.txt")
        tempWriter.Write(jl.output("dir"))
        tempWriter.Close()
        tempWriter.Dispose()

        Dim tempReader As IO.StreamReader = New IO.StreamReader(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\read_temp.txt")

        Dim line As String = "" 'go line by line
        Dim myapp As String = "" 'to store application name
        Dim myversion As String = "" 'to store version
        Dim word As String = "" 'to store individual word after split
        Dim counter As Integer = 0 ' indicates number word.
        Dim alx As New IO.StreamWriter(backuploc & "\backup.alx") ' create File to write to

        alx.WriteLine("<loader version=""1.0"">")

        While tempReader.Peek >= 0

            line = tempReader.ReadLine ' read a line
            myapp = "" 'reset
            myversion = "" ' reset

            ' The line is split on runs of whitespace, so the first word is the name and the
            ' second the version. A line that starts with whitespace gives an empty first word and
            ' is skipped below.
            Dim wordsplit() As String =
               System.Text.RegularExpressions.Regex.Split(line, "\s+")

            counter = 1
            For Each word In wordsplit

                If counter = 1 Then
                    myapp = word.Trim
                ElseIf counter = 2 Then
                    myversion = word.Trim
                Else
                    Exit For
                End If

                counter += 1
            Next

            ' And binds tighter than Or, so this reads (net_rim and whitelisted) or (not net_rim
            ' and not ignored). A line without a name, such as a blank line, is skipped.
            If myapp <> "" And (line.Contains("net_rim") And lookupTable.ContainsKey(myapp) Or _
            Not line.Contains("net_rim") And Not ignoretable.ContainsKey(myapp)) Then

                'This code block will make sure that our output .ALX file will be stored.

                If Not (myapp = "") Then
                    alx.WriteLine("<application id=""" & myapp & """>")
                    alx.WriteLine("<name>" & myapp & "</name>")
                Else
                    alx.WriteLine("<application>")
                    alx.WriteLine("<name/>")
                End If

                If Not (myversion = "") Then
                    alx.WriteLine("<version>" & myversion & "</version>")
                Else
                    alx.WriteLine("<version/>")
                End If

                ' Every entry gets the same fileset attribute. Only the name, version and file
                ' differ per module.
                alx.WriteLine("<fileset Java=""1.38"">")

                If Not (myapp = "") Then
                    ' Each entry lists one file, <name>.cod, which matches how backup saved the
                    ' module.
                    alx.WriteLine("<files>" & myapp & ".cod</files>")
                Else
                    alx.WriteLine("<files/>")
                End If

                alx.WriteLine("</fileset>")
                alx.WriteLine("</application>")

            End If

        End While

        ' The closing tag is written once, after the whole listing.
        alx.WriteLine("</loader>")
        alx.Close()

        tempReader.Dispose()

    End Sub

    Public Sub MakeJad(ByVal loc As String)

        Dim line As String = "" 'go line by line
        Dim myapp As String = "" 'to store application name
        Dim myversion As String = "" 'to store version
        Dim mysize As String = "" 'to store the size of the file
        Dim word As String = "" 'to store individual word after split
        Dim counter As Integer = 0 ' indicates number word.
        ' app_count numbers the header keys and then each written module, and increases only when
        ' a module passes the filter. The header uses 1, the first module writes RIM-COD-URL-1,
        ' and the second writes RIM-COD-URL-2.
        Dim app_count As Integer = 1
        ' The path is rebuilt from loc, so it matches the folder from backup only when called with
        ' the same name text.
        backuploc = Application.StartupPath & "\Backup\" & loc

        Dim tempReader As IO.StreamReader = New IO.StreamReader(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\read_temp.txt")

        Dim jad As New IO.StreamWriter(backuploc & "\backup.jad")
        jad.WriteLine("MIDlet-Name-" & app_count & ": BBSAK Backup")
        jad.WriteLine("MIDlet-Version-" & app_count & ": v1.0")
        jad.WriteLine("MIDlet-Vendor-" & app_count & ": toolsmith.example")

        While tempReader.Peek >= 0

            line = tempReader.ReadLine ' read a line
            myapp = "" 'reset
            myversion = "" ' reset
            mysize = "" ' reset

            ' The same whitespace split as in makealx, but here the third word is also kept as the
            ' size.
            Dim wordsplit() As String =
              System.Text.RegularExpressions.Regex.Split(line, "\s+")

            counter = 1
            For Each word In wordsplit

                If counter = 1 Then
                    myapp = word.Trim
                ElseIf counter = 2 Then
                    myversion = word.Trim
                ElseIf counter = 3 Then
                    mysize = word.Trim
                Else
                    Exit For
                End If

                counter += 1
            Next

            If myapp <> "" And (line.Contains("net_rim") And lookupTable.ContainsKey(myapp) Or _
            Not line.Contains("net_rim") And Not ignoretable.ContainsKey(myapp)) Then

                ' The filter has already required a name, so the URL line is written for every
                ' module that gets here.
                If Not myapp = "" Then
                    jad.WriteLine("RIM-COD-URL-" & app_count & ": " & myapp & ".cod")
                End If

                If Not (mysize = "") Then
                    jad.WriteLine("RIM-COD-Size-" & app_count & ": " & mysize)
                End If

                ' WriteLine adds its own line break after vbNewLine, which leaves a blank line
                ' between module blocks.
                jad.WriteLine(vbNewLine)

                app_count += 1

            End If

        End While

        tempReader.Dispose()
        jad.Close()


        ' The temporary listing is removed here, so makealx must run again before another call to
        ' this method.
        IO.File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\read_temp.txt")

    End Sub

End Class
