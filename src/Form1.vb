' Runs a five-panel wizard that adds AI script files to a selected map folder. Step_Number records
' which panel is in front and decides what Next (Button2) and Back (Button1) do. Moving from step
' 1 to step 2 runs GOGOGO, which copies template files, reads flag and spawn positions from the
' map's Conquest .con files, and writes AI scripts from them. The readers and writers share
' form-level queues: each Read fills them, the matching Write dequeues them, so each write must
' come after its read. Step 4 then removes debugging and map-building commands from files written
' or copied earlier.
Imports BFV_Botinator.CP.Windows
Imports BFV_Botinator.CP.Windows.Forms
Imports System.IO

Public Class Form1

    ''' <summary>
    ''' Index of the wizard step whose panel is in front, from 0 to 4. Both navigation handlers
    ''' switch on it, and only the move from step 1 to step 2 runs GOGOGO.
    ''' </summary>
    Public Step_Number As Integer = 0
    ''' <summary>
    ''' Created in the constructor rather than by the designer, and Button4 reuses this one instance
    ''' for every browse.
    ''' </summary>
    Friend WithEvents folderBrowser1 As BFV_Botinator.CP.Windows.Forms.ShellFolderBrowser

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        folderBrowser1 = New ShellFolderBrowser
        ' Step 0 has no earlier panel, so Back starts disabled. This call needs the buttons that
        ' InitializeComponent creates, so it must come after it.
        UI_forward_only()
        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Single IWin32Window whose Handle is always IntPtr.Zero. Button4 passes it as the owner
    ''' argument of the folder dialog instead of this form.
    ''' </summary>
    Private Class NullWindow
        Implements IWin32Window

        ''' <summary>
        ''' The private constructor makes this shared instance the only one, and the Window property
        ''' hands it out.
        ''' </summary>
        Private Shared soleInstance As IWin32Window = New NullWindow()

        Private Sub New()
        End Sub

        Public ReadOnly Property Handle() As IntPtr Implements IWin32Window.Handle
            Get
                Return System.IntPtr.Zero
            End Get
        End Property

        Public Shared ReadOnly Property Window() As IWin32Window
            Get
                Return soleInstance
            End Get
        End Property
    End Class

    Private dialogDisplayed As Boolean = False
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Me.folderBrowser1.BrowseFlags = 0

        Me.folderBrowser1.Title = "Select the map directory (""...\BfVietnam\levels\[YOUR MAP]"")"

        ' The dialog's result is tested as a Boolean, so only a True result goes on to check and
        ' copy the path. Cancelling leaves TextBox1 as it was.
        If (Me.folderBrowser1.ShowDialog(NullWindow.Window)) Then
            ' A plain case-sensitive substring test anywhere in the path.
            ' "D:\Games\BfVietnam\levels\MyMap" passes, while "D:\games\bfvietnam\levels\MyMap" is
            ' rejected and TextBox1 keeps its old value.
            If Me.folderBrowser1.FolderPath.IndexOf("BfVietnam\levels") = -1 Then
                MsgBox("The directory you selected doesn't appear to be correct." + vbCrLf + "You must select your map directory, something like" + vbCrLf + """...\BfVietnam\levels\[YOUR MAP]""", MsgBoxStyle.Critical)
            Else
                ' TextBox1 holds the map directory that GOGOGO, the step 4 cleanups and the
                ' tweaking form all read, so this handler only puts paths there that passed the
                ' check.
                TextBox1.Text = Me.folderBrowser1.FolderPath
            End If

        End If

    End Sub

    ''' <summary>
    ''' Next button. Each case brings the following panel forward, advances Step_Number and sets the
    ''' button states. Step 2's work runs inside GOGOGO before this handler returns, and step 4
    ''' rewrites AI.con and AIpathFinding.con in the selected directory.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Select Case Step_Number
            Case 0
                'Step 1
                Me.Panel1.BringToFront()
                Step_Number = 1
                UI_on()
            Case 1
                'Step 2
                Me.Panel2.BringToFront()
                Step_Number = 2
                ' GOGOGO disables the buttons itself and re-enables them all on success, or Back
                ' and Close only on failure, so Step_Number is already 2 either way.
                GOGOGO()
            Case 2
                'Step 3
                Me.Panel3.BringToFront()
                Step_Number = 3
                UI_on()
            Case 3
                'Step 4
                Me.Panel4.BringToFront()
                Step_Number = 4
                ' After a failed GOGOGO, Next stays disabled until step 2 is run again, so these
                ' cleanups only run after a GOGOGO run that finished.
                Clear_AI_Debugging(Me.TextBox1.Text)
                Clear_AI_Pathfinding(Me.TextBox1.Text)
                ' Leaves only Button3 usable, now labelled Finish.
                UI_finish()
        End Select

    End Sub

    ''' <summary>
    ''' Back button. Every backward move zeroes the progress bar, so a later GOGOGO run counts up
    ''' from zero again. Going back to step 0 restores the forward-only button state.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Select Case Step_Number
            'Note: you cant get to step 0 from step 2
            Case 1
                'Step 1
                Me.Panel0.BringToFront()
                Step_Number = 0
                Me.ProgressBar1.Value = 0
                UI_forward_only()
            Case 2
                'Step 2
                Me.Panel1.BringToFront()
                Step_Number = 1
                Me.ProgressBar1.Value = 0
                UI_on()
            Case 3
                'Step 3
                Me.Panel2.BringToFront()
                Step_Number = 2
                Me.ProgressBar1.Value = 0
                UI_on()
            Case 4
                'Step 4
                Me.Panel3.BringToFront()
                Step_Number = 3
                Me.ProgressBar1.Value = 0
                UI_on()
        End Select
    End Sub

    ''' <summary>
    ''' Closing the form raises Closing, and its handler ends the process.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Used while GOGOGO runs, so no wizard button can be pressed until GOGOGO sets a final state.
    ''' </summary>
    Private Sub UI_off()
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
    End Sub
    Private Sub UI_forward_only()
        Button1.Enabled = False
        Button2.Enabled = True
        Button3.Enabled = True
    End Sub
    ''' <summary>
    ''' State after a failed GOGOGO. Next is off, so step 3 can't be reached, but the user can go
    ''' back to step 1 and press Next to run step 2 again.
    ''' </summary>
    Private Sub UI_back_only()
        Button1.Enabled = True
        Button2.Enabled = False
        Button3.Enabled = True
    End Sub
    Private Sub UI_on()
        Button1.Enabled = True
        Button2.Enabled = True
        Button3.Enabled = True
    End Sub
    ''' <summary>
    ''' Last state. Button3 still calls Close, so Finish ends the program through Form1_Closing.
    ''' </summary>
    Private Sub UI_finish()
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = True
        Button3.Text = "Finish"

    End Sub

    ''' <summary>
    ''' End stops the whole process at once. Any other open window, such as the tweaking form, goes
    ''' with it, and the close is never cancelled.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        End

    End Sub


    ''' <summary>
    ''' Each status line moves the bar one step. GOGOGO makes eleven calls per run, so the bar's
    ''' Maximum must be at least eleven, or the Value setter throws ArgumentOutOfRangeException and
    ''' GOGOGO's Catch reports it as a file error.
    ''' </summary>
    Private Sub Update_Status(ByVal status As String)
        TextBox2.AppendText(status + vbCrLf)
        ProgressBar1.Value += 1
    End Sub


    ''' <summary>
    ''' Recursive copy. It copies the files of source into destination, overwriting any with the
    ''' same name, then creates each subdirectory under destination and recurses into it. For
    ''' example, source\a.con and source\sub\b.con become destination\a.con and
    ''' destination\sub\b.con. Files already in destination that are not in source are left alone.
    ''' destination must exist beforehand, which is why both callers create it first.
    ''' </summary>
    Public Function CopyDirectory(ByVal source As String, ByVal destination As String)
        Dim diSource As New DirectoryInfo(source)
        Dim fiFile As FileInfo
        For Each fiFile In diSource.GetFiles()
            fiFile.CopyTo(Path.Combine(destination, fiFile.Name), True)
        Next
        Dim diSourceSubDir As DirectoryInfo
        ' CreateDirectory does nothing for a subfolder that already exists, so copying over an
        ' earlier run's output works.
        For Each diSourceSubDir In diSource.GetDirectories()
            Dim destSubDir As String = Path.Combine(destination, diSourceSubDir.Name)
            Directory.CreateDirectory(destSubDir)
            CopyDirectory(diSourceSubDir.FullName, destSubDir)
        Next
    End Function


    ''' <summary>
    ''' Step 2 worker, run synchronously on the UI thread. The copies come first so the later steps
    ''' find the copied folders in place. Each Read precedes the Write that drains its queues. Any
    ''' exception skips the remaining steps, keeps whatever files were already written, and switches
    ''' to back-only buttons.
    ''' </summary>
    Private Sub GOGOGO()

        Try
            Dim Map_Directory As String
            Map_Directory = Me.TextBox1.Text
            UI_off()
            Me.TextBox2.Text = ""
            Update_Status("Map directory: " & Map_Directory)

            Update_Status("Copying ""ai"" and ""singleplayer"" to map directory...")
            ' coop_files is a relative path, so it is resolved against the process's current
            ' directory, not the map directory.
            Copy_Files(Map_Directory)

            Update_Status("Copying files from ""conquest"" to ""singleplayer""...")
            ' Copies the map's Conquest folder into a singleplayer folder beside it, overwriting
            ' files of the same name left by an earlier run.
            Copy_Single_Player(Map_Directory)


            'These can be done as soon as the map is unpacked.
            '---------------------------------------------
            Update_Status("Reading flag points...")
            ' The readers fill form-level queues that the writers after them empty, so each Write
            ' has to follow its Read. A run that failed midway leaves entries behind, so they are
            ' emptied here first.
            For Each q As Queue In New Queue() {Spawn_Flag_US, Spawn_Flag_NVA, StrategicNeighbours, Spawn_Tank, Spawn_Infantry, Spawn_Boat, Spawn_LandingCraft, Spawn_Car, Spawn_Heli, Spawn_Amphibius}
                q.Clear()
            Next
            ' Shows one Yes/No prompt per flag, so this step waits on the user.
            Read_Spawn_Flags(Map_Directory)

            Update_Status("Creating strategic areas...")
            ' Drains all three flag queues and writes ai\StrategicAreas.con.
            Write_Strategic_Areas(Map_Directory)

            '---------------------------------------------
            Update_Status("Customising ""ai"" files...")

            Update_Status("Customising .con files...")
            ' Needs Init\Terrain.con and AI.con to exist in the map directory; a missing file
            ' throws into the Catch below.
            Copy_World_Size(Map_Directory)

            Update_Status("Adding game types...")

            '---------------------------------------------
            Update_Status("Customising AIPathfing.con...")
            ' Vehicle spawns are read before soldier spawns, so Spawn_Infantry lists vehicles the
            ' user typed as infantry ahead of the soldier spawns. The writer then drains all seven
            ' vehicle queues.
            Read_Spawn_Vehicles(Map_Directory)
            Read_Spawn_Soldiers(Map_Directory)
            Write_AIpathFinding(Map_Directory)

            '------------------------------------------------
            Update_Status("Adding Pathfinding directory...")
            ' CreateDirectory does nothing if the folder already exists, so a rerun does not fail
            ' here.
            System.IO.Directory.CreateDirectory(Map_Directory & "\Pathfinding")

            Update_Status(vbCrLf + "Done.")
            UI_on()

        Catch
            MsgBox("An error occured processing your files.  Make sure you have the correct path for your map.", MsgBoxStyle.Critical)
            UI_back_only()
        End Try


    End Sub

    Private Sub Copy_Files(ByVal Map_Directory As String)
        Dim sDir, dDir As String
        ' Relative path, so it is resolved against the current directory.
        sDir = "coop_files"
        dDir = Map_Directory
        System.IO.Directory.CreateDirectory(dDir)
        CopyDirectory(sDir, dDir)
    End Sub

    Private Sub Copy_Single_Player(ByVal Map_Directory As String)
        Dim sDir, dDir As String
        sDir = Map_Directory & "\Conquest"
        dDir = Map_Directory & "\singleplayer"
        System.IO.Directory.CreateDirectory(dDir)
        CopyDirectory(sDir, dDir)
    End Sub

    Private Sub Copy_World_Size(ByVal Map_Directory As String)
        Dim sr As StreamReader
        Dim tdat As String
        sr = File.OpenText(Map_Directory + "\Init\Terrain.con")
        Dim data As String
        ' The added line break gives the worldSize line a terminator even when it is the last line
        ' of the file, so the vbCrLf search below finds one.
        data += sr.ReadToEnd() + vbCrLf
        sr.Close()
        Dim pos1, pos2 As Integer

        pos1 = data.IndexOf("GeometryTemplate.worldSize", 0)
        pos2 = data.IndexOf(vbCrLf, pos1)
        Dim world_size As String
        ' 27 is the length of "GeometryTemplate.worldSize" plus the following space, so
        ' "GeometryTemplate.worldSize 2048" followed by a line break yields "2048". If the key is
        ' missing, pos1 is -1, the IndexOf above throws, and GOGOGO's Catch ends the run.
        world_size = data.Substring(pos1 + 27, pos2 - pos1 - 27)
        sr = File.OpenText(Map_Directory + "\AI.con")
        tdat += sr.ReadToEnd() & vbCrLf
        sr.Close()

        ' Every "1024 1024" in AI.con becomes the map's size twice, for example "2048 2048". If
        ' AI.con lacks that text, the file is written back unchanged apart from the added trailing
        ' line break.
        tdat = tdat.Replace("1024 1024", world_size + " " + world_size)
        Dim writer As StreamWriter = File.CreateText(Map_Directory + "\AI.con")
        writer.Write(tdat)
        writer.Close()
    End Sub

    ''' <summary>
    ''' One control point: the name from its Object.create line and its Object.absolutePosition
    ''' coordinates rounded to whole numbers. The writers use only X and Z.
    ''' </summary>
    Private Structure Spawn_Flag
        Public Name As String
        Public X As Integer
        Public Y As Integer
        Public Z As Integer
    End Structure


    ''' <summary>
    ''' Shared by Read_Spawn_Flags and Write_Strategic_Areas: US flags, NVA flags, and the names of
    ''' all flags in file order.
    ''' </summary>
    Dim Spawn_Flag_US As New Queue
    Dim Spawn_Flag_NVA As New Queue
    Dim StrategicNeighbours As New Queue


    ''' <summary>
    ''' Walks every Object.create entry in Conquest\ControlPoints.con. For each, it takes the name
    ''' and the first absolutePosition after it, asks the user for the side, and queues the flag by
    ''' side plus its name for the neighbour lists.
    ''' </summary>
    Private Sub Read_Spawn_Flags(ByVal Map_Directory As String)
        Dim sr As StreamReader
        Dim data As String
        sr = File.OpenText(Map_Directory + "\Conquest\ControlPoints.con")
        data += sr.ReadToEnd() + vbCrLf
        sr.Close()
        Dim pos0, pos1, pos2, pos3 As Integer
        Dim t As String()
        Dim sf As Spawn_Flag
        pos0 = data.IndexOf("Object.create", 0) 'Position of object.create
        While pos0 <> -1
            ' The search starts at this object's create, so each create needs an absolutePosition
            ' after it; if there is none, pos1 is -1 and the next search throws.
            pos1 = data.IndexOf("Object.absolutePosition", pos0) 'Position of absolutePosition
            pos2 = data.IndexOf(vbCrLf, pos0) 'Position of end of line
            ' 14 skips "Object.create" (13 characters) and the space after it, so "Object.create
            ' FlagA" gives "FlagA". The name runs to the end of the line, trailing spaces
            ' included.
            sf.Name = data.Substring(pos0 + 14, pos2 - pos0 - 14)
            pos3 = data.IndexOf(vbCrLf, pos1) 'Position of end of line
            ' 23 is the length of "Object.absolutePosition", so the text starts at the space
            ' before the numbers. The split yields at most three parts: " 1203.7/54.2/876.4" gives
            ' X 1204, Y 54 and Z 876 after CInt rounds each.
            t = data.Substring(pos1 + 23, pos3 - pos1 - 23).Split(New Char() {"/"c}, 3)
            sf.X = CInt(t(0))
            sf.Y = CInt(t(1))
            sf.Z = CInt(t(2))
            ' Yes queues the flag as US and No as NVA. Prompts follow the order of the entries in
            ' the file, and that order also decides which flag of each side becomes its base.
            If MsgBox("Is this Flag a US Flag?" + vbCrLf + sf.Name, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Spawn_Flag_US.Enqueue(sf)
            Else
                Spawn_Flag_NVA.Enqueue(sf)

            End If
            'Either way, add its name to the strategic neighbours list
            StrategicNeighbours.Enqueue(sf.Name)

            ' Searching from pos0 + 13 starts just past the current "Object.create", so the next
            ' match is the following object, and the loop ends when none is left.
            pos0 = data.IndexOf("Object.create", pos0 + 13) 'Position of object.create
        End While

    End Sub

    ''' <summary>
    ''' Builds ai\StrategicAreas.con from the three flag queues, leaving them empty. The output is a
    ''' fixed header, a create line for every flag, then one settings block per flag listing its
    ''' side, its role and every other flag as a neighbour.
    ''' </summary>
    Private Sub Write_Strategic_Areas(ByVal Map_Directory As String)
        Dim us_Strategic_Area_Flag_Neighbour_Count As Integer
        Dim nva_Strategic_Area_Flag_Neighbour_Count As Integer
        Dim NVA_Strat As Boolean = False
        Dim US_Strat As Boolean = False
        Dim i, j As Integer
        ' VB array bounds are upper indexes, so this has one slot more than there are names; that
        ' last slot is never filled or read.
        Dim Neighbours(StrategicNeighbours.Count) As String


        ' Upper index for the neighbour loops below, taken while the queue still holds every name.
        nva_Strategic_Area_Flag_Neighbour_Count = StrategicNeighbours.Count - 1
        us_Strategic_Area_Flag_Neighbour_Count = StrategicNeighbours.Count - 1

        ' A VB For limit is evaluated once, so dequeuing inside the loop still visits every name,
        ' and the queue is empty afterwards.
        For i = 0 To StrategicNeighbours.Count - 1
            Neighbours(i) = CType(StrategicNeighbours.Dequeue(), String)
        Next

        'Vehicle groups - At the moment this is "hard coded" 
        Dim AI_Flag As String

        ' The vehicle-group and category header is fixed text, the same for every map.
        AI_Flag += "rem *** Create vehicle groups ***" + vbCrLf
        AI_Flag += vbCrLf
        AI_Flag += "aiSettings.createVehicleGroup heavyVehicles" + vbCrLf
        AI_Flag += "aiSettings.createVehicleGroup lightVehicles" + vbCrLf
        AI_Flag += "aiSettings.createVehicleGroup airVehicles" + vbCrLf
        AI_Flag += "aiSettings.createVehicleGroup seaVehicles" + vbCrLf
        AI_Flag += "aiSettings.createVehicleGroup AmphibiusVehicles" + vbCrLf
        AI_Flag += "aiSettings.createVehicleGroup common" + vbCrLf
        AI_Flag += "aiSettings.createVehicleGroup Troops" + vbCrLf
        AI_Flag += vbCrLf
        AI_Flag += "rem * add vehicles to the groups *" + vbCrLf
        AI_Flag += vbCrLf
        AI_Flag += "aiSettings.addVehicleToVehicleGroup 0 heavyVehicles" + vbCrLf
        AI_Flag += "aiSettings.addVehicleToVehicleGroup 1 airVehicles" + vbCrLf
        AI_Flag += "aiSettings.addVehicleToVehicleGroup 2 seaVehicles" + vbCrLf
        AI_Flag += "aiSettings.addVehicleToVehicleGroup 3 Troops" + vbCrLf
        AI_Flag += "aiSettings.addVehicleToVehicleGroup 4 common" + vbCrLf
        AI_Flag += "aiSettings.addVehicleToVehicleGroup 5 lightVehicles" + vbCrLf
        AI_Flag += "aiSettings.addVehicleToVehicleGroup 6 heavyVehicles" + vbCrLf
        AI_Flag += "aiSettings.addVehicleToVehicleGroup 7 seaVehicles" + vbCrLf
        AI_Flag += "aiSettings.addVehicleToVehicleGroup 8 lightVehicles" + vbCrLf
        AI_Flag += "aiSettings.addVehicleToVehicleGroup 9 seaVehicles" + vbCrLf
        AI_Flag += "aiSettings.addVehicleToVehicleGroup 10 common" + vbCrLf
        AI_Flag += "aiSettings.addVehicleToVehicleGroup 11 common" + vbCrLf
        AI_Flag += "aiSettings.addVehicleToVehicleGroup 12 seaVehicles" + vbCrLf
        AI_Flag += "aiSettings.addVehicleToVehicleGroup 13 common" + vbCrLf
        AI_Flag += "aiSettings.addVehicleToVehicleGroup 14 heavyVehicles" + vbCrLf
        AI_Flag += "aiSettings.addVehicleToVehicleGroup 15 airVehicles" + vbCrLf
        AI_Flag += "aiSettings.addVehicleToVehicleGroup 16 AmphibiusVehicles" + vbCrLf
        AI_Flag += "aiSettings.addVehicleToVehicleGroup 17 common" + vbCrLf
        AI_Flag += "aiSettings.addVehicleToVehicleGroup 18 common" + vbCrLf
        AI_Flag += vbCrLf

        AI_Flag += "rem *** Create categories ***" + vbCrLf
        AI_Flag += "aiStrategicArea.createNewCategory(land)" + vbCrLf

        Dim a_flag As Spawn_Flag

        Dim nva_area_string As String
        Dim final_string As String

        Dim US_active_string As String


        ' US create lines go straight into AI_Flag after the header, while their settings collect
        ' in US_active_string. This keeps every create line ahead of every setActive block in the
        ' output.
        For i = 0 To Spawn_Flag_US.Count - 1
            a_flag = CType(Spawn_Flag_US.Dequeue(), Spawn_Flag)
            ' Each area is a 20 by 20 square centred on the flag in the X/Z plane. A flag FlagA at
            ' X 500, Z 300 gives "aiStrategicArea.create FlagA 490/290 510/310 60 land".
            AI_Flag += "aiStrategicArea.create " & a_flag.Name & " " & (a_flag.X - 10).ToString & "/" & (a_flag.Z - 10).ToString & " " & (a_flag.X + 10).ToString & "/" & (a_flag.Z + 10).ToString & " 60 land" & vbCrLf
            US_active_string = US_active_string & "aiStrategicArea.setActive " & a_flag.Name & vbCrLf

            ' The first US flag dequeued becomes a Base and later ones become Route points; every
            ' one is also a ControlPoint.
            If US_Strat = True Then
                US_active_string = US_active_string & "aiStrategicArea.addObjectTypeFlag Route" & vbCrLf
                US_active_string = US_active_string & "aiStrategicArea.addObjectTypeFlag ControlPoint" & vbCrLf
            Else
                'This is the first US flag. Lets make this a base
                US_active_string = US_active_string + "aiStrategicArea.addObjectTypeFlag Base" & vbCrLf
                US_active_string = US_active_string + "aiStrategicArea.addObjectTypeFlag ControlPoint" & vbCrLf
                US_Strat = True
            End If

            'Add all other flags are neighbours
            For j = 0 To us_Strategic_Area_Flag_Neighbour_Count
                ' Every flag of both sides except this one is listed. Equals is an exact,
                ' case-sensitive match, so with flags A, B and C, flag A gets B and C as
                ' neighbours.
                If Neighbours(j).Equals(a_flag.Name) = False Then
                    US_active_string = US_active_string & "AIStrategicArea.addNeighbour " & Neighbours(j) & vbCrLf
                End If
            Next

            'This is for all flags
            US_active_string = US_active_string + "AIStrategicArea.addAllowedVehicleGroup common" & vbCrLf
            US_active_string = US_active_string + "AIStrategicArea.addAllowedVehicleGroup Troops" & vbCrLf
            US_active_string = US_active_string + "AIStrategicArea.addAllowedVehicleGroup lightVehicles" & vbCrLf
            US_active_string = US_active_string + "AIStrategicArea.addAllowedVehicleGroup heavyVehicles" & vbCrLf
            US_active_string = US_active_string + "AIStrategicArea.addAllowedVehicleGroup airVehicles" & vbCrLf
            US_active_string = US_active_string + "AIStrategicArea.addAllowedVehicleGroup AmphibiusVehicles" & vbCrLf
            US_active_string = US_active_string + "AIStrategicArea.addAllowedVehicleGroup seaVehicles" & vbCrLf

            US_active_string = US_active_string & "AIStrategicArea.setOrderPosition Infantry " + a_flag.X.ToString + "/" + a_flag.Z.ToString + vbCrLf
            US_active_string = US_active_string & "AIStrategicArea.setOrderPosition Tank " + a_flag.X.ToString + "/" + a_flag.Z.ToString + vbCrLf
            US_active_string = US_active_string & "AIStrategicArea.setOrderPosition Car " + a_flag.X.ToString + "/" + a_flag.Z.ToString + vbCrLf
            US_active_string = US_active_string & "AIStrategicArea.setOrderPosition Amphibius " + a_flag.X.ToString + "/" + a_flag.Z.ToString + vbCrLf
            ' Side 1 marks the US areas; the NVA loop below writes side 2.
            US_active_string = US_active_string & "aiStrategicArea.setSide 1" + vbCrLf
            US_active_string = US_active_string & "aiStrategicArea.setTakeable 1 0" + vbCrLf
            US_active_string = US_active_string & "aiStrategicArea.vehicleSearchRadius 150.0" + vbCrLf
            US_active_string = US_active_string & "aiStrategicArea.playerSensitive 1" + vbCrLf
            US_active_string = US_active_string & "aiStrategicArea.playerSensitivity 5.0f" + vbCrLf + vbCrLf


        Next


        ' Same shape as the US loop, but the create lines go to nva_area_string and the settings
        ' to final_string.
        For i = 0 To Spawn_Flag_NVA.Count - 1
            a_flag = CType(Spawn_Flag_NVA.Dequeue(), Spawn_Flag)

            nva_area_string = nva_area_string & "aiStrategicArea.create " & a_flag.Name & " " & (a_flag.X - 10).ToString & "/" & (a_flag.Z - 10).ToString & " " & (a_flag.X + 10).ToString & "/" & (a_flag.Z + 10).ToString & " 60 land" & vbCrLf
            final_string = final_string & "aiStrategicArea.setActive " & a_flag.Name & vbCrLf


            If NVA_Strat = True Then
                final_string = final_string & "aiStrategicArea.addObjectTypeFlag Route" & vbCrLf
                final_string = final_string & "aiStrategicArea.addObjectTypeFlag ControlPoint" & vbCrLf
            Else
                'This is the first flag. Lets make this a base
                final_string = final_string + "aiStrategicArea.addObjectTypeFlag Base" & vbCrLf
                final_string = final_string + "aiStrategicArea.addObjectTypeFlag ControlPoint" & vbCrLf
                NVA_Strat = True
            End If

            'Add all other flags as neighbours
            For j = 0 To nva_Strategic_Area_Flag_Neighbour_Count
                If Neighbours(j).Equals(a_flag.Name) = False Then
                    final_string = final_string & "AIStrategicArea.addNeighbour " & Neighbours(j) & vbCrLf
                End If
            Next

            'This is for all flags
            final_string = final_string + "AIStrategicArea.addAllowedVehicleGroup common" & vbCrLf
            final_string = final_string + "AIStrategicArea.addAllowedVehicleGroup Troops" & vbCrLf
            final_string = final_string + "AIStrategicArea.addAllowedVehicleGroup lightVehicles" & vbCrLf
            final_string = final_string + "AIStrategicArea.addAllowedVehicleGroup heavyVehicles" & vbCrLf
            final_string = final_string + "AIStrategicArea.addAllowedVehicleGroup airVehicles" & vbCrLf
            final_string = final_string + "AIStrategicArea.addAllowedVehicleGroup AmphibiusVehicles" & vbCrLf
            final_string = final_string + "AIStrategicArea.addAllowedVehicleGroup seaVehicles" & vbCrLf

            final_string = final_string & "AIStrategicArea.setOrderPosition Infantry " + a_flag.X.ToString + "/" + a_flag.Z.ToString + vbCrLf
            final_string = final_string & "AIStrategicArea.setOrderPosition Tank " + a_flag.X.ToString + "/" + a_flag.Z.ToString + vbCrLf
            final_string = final_string & "AIStrategicArea.setOrderPosition Car " + a_flag.X.ToString + "/" + a_flag.Z.ToString + vbCrLf
            final_string = final_string & "AIStrategicArea.setOrderPosition Amphibius " + a_flag.X.ToString + "/" + a_flag.Z.ToString + vbCrLf
            final_string = final_string & "aiStrategicArea.setSide 2" + vbCrLf
            final_string = final_string & "aiStrategicArea.setTakeable 1 0" + vbCrLf
            final_string = final_string & "aiStrategicArea.vehicleSearchRadius 150.0" + vbCrLf
            final_string = final_string & "aiStrategicArea.playerSensitive 1" + vbCrLf
            final_string = final_string & "aiStrategicArea.playerSensitivity 5.0f" + vbCrLf + vbCrLf
        Next


        ' Final order: the header with the US create lines, the NVA create lines, a blank line,
        ' the US settings blocks, then the NVA settings blocks.
        final_string = AI_Flag + nva_area_string + vbCrLf + US_active_string + final_string

        ' File.CreateText replaces any earlier file but does not create the ai folder, so that
        ' folder must already exist.
        Dim writer As StreamWriter = File.CreateText(Map_Directory + "\ai\StrategicAreas.con")
        writer.Write(final_string)
        writer.Close()

    End Sub

    ''' <summary>
    ''' Same fields as Spawn_Flag but a separate type. The pathfinding writer unboxes with CType to
    ''' Spawn_Vehicle, so only this type may go into the seven spawn queues.
    ''' </summary>
    Private Structure Spawn_Vehicle
        Public Name As String
        Public X As Integer
        Public Y As Integer
        Public Z As Integer
    End Structure

    ''' <summary>
    ''' Filled by Read_Spawn_Vehicles and Read_Spawn_Soldiers and drained by Write_AIpathFinding,
    ''' with one queue per search map.
    ''' </summary>
    Dim Spawn_Tank As New Queue
    Dim Spawn_Infantry As New Queue
    Dim Spawn_Boat As New Queue
    Dim Spawn_LandingCraft As New Queue
    Dim Spawn_Car As New Queue
    Dim Spawn_Heli As New Queue
    Dim Spawn_Amphibius As New Queue

    ''' <summary>
    ''' Same parsing as Read_Spawn_Flags, applied to Conquest\ObjectSpawns.con. Each spawner is
    ''' sorted into a queue by its exact name, and the user is asked about names that are not in the
    ''' lists.
    ''' </summary>
    Private Sub Read_Spawn_Vehicles(ByVal Map_Directory As String)
        Dim sr As StreamReader
        Dim data As String
        sr = File.OpenText(Map_Directory + "\Conquest\ObjectSpawns.con")
        data += sr.ReadToEnd() + vbCrLf
        sr.Close()
        Dim pos0, pos1, pos2, pos3 As Integer
        Dim t As String()
        Dim sv As Spawn_Vehicle
        pos0 = data.IndexOf("Object.create", 0) 'Position of object.create
        While pos0 <> -1
            pos1 = data.IndexOf("Object.absolutePosition", pos0) 'Position of absolutePosition
            pos2 = data.IndexOf(vbCrLf, pos0) 'Position of end of line
            sv.Name = data.Substring(pos0 + 14, pos2 - pos0 - 14)
            pos3 = data.IndexOf(vbCrLf, pos1) 'Position of end of line
            t = data.Substring(pos1 + 23, pos3 - pos1 - 23).Split(New Char() {"/"c}, 3)
            sv.X = CInt(t(0))
            sv.Y = CInt(t(1))
            sv.Z = CInt(t(2))

            ' Exact text comparison on the whole name, including anything after it on the line.
            ' Any name not listed falls through to the prompt.
            Select Case sv.Name
                Case "PattonSpawner", "M110Spawner", "M113Spawner", "PT76Spawner", "SheridanSpawner", "T54Spawner", "ZSUSpawner"
                    Spawn_Tank.Enqueue(sv)
                Case "BM21SAMSpawner", "MUTTSpawner", "UAZSpawner", "VespaSpawner"
                    Spawn_Car.Enqueue(sv)
                Case "PBRSpawner", "SampanSpawner", "TangoSpawner"
                    Spawn_Boat.Enqueue(sv)
                Case "ChinookSpawner", "CobraSpawner", "CorsairSpawner", "F4PhantomSpawner", "JetMissileSpawner", "MI8Spawner", "MI8CargoSpawner", "MIG17Spawner", "MIG21Spawner", "UH1AssaultSpawner", "UH1TransportSpawner"
                    Spawn_Heli.Enqueue(sv)
                Case "BTR60spawner"
                    Spawn_Amphibius.Enqueue(sv)
                Case Else
                    'SO, now we need to identify WTF that vehicles was

                    Dim f As Form2
                    f = New Form2()
                    f.Label2.Text = sv.Name
                    ' Modal, so the loop waits until the dialog closes.
                    f.ShowDialog()


                    ' Values 1 to 7 pick a queue. Any other value matches no case, and the spawn
                    ' is left out of the pathfinding file.
                    Select Case f.Vehicle_Type
                        Case 1
                            Spawn_Tank.Enqueue(sv)
                        Case 2
                            Spawn_Infantry.Enqueue(sv)
                        Case 3
                            Spawn_Boat.Enqueue(sv)
                        Case 4
                            Spawn_LandingCraft.Enqueue(sv)
                        Case 5
                            Spawn_Car.Enqueue(sv)
                        Case 6
                            Spawn_Amphibius.Enqueue(sv)
                        Case 7
                            Spawn_Heli.Enqueue(sv)
                    End Select
                    ' ShowDialog leaves the form alive so Vehicle_Type can be read above, so it is
                    ' disposed only after that.
                    f.Dispose()

            End Select
            pos0 = data.IndexOf("Object.create", pos0 + 13) 'Position of object.create
        End While


    End Sub

    ''' <summary>
    ''' Same parsing, applied to Conquest\SoldierSpawns.con. Every entry, whatever its name, becomes
    ''' an infantry spawn point.
    ''' </summary>
    Private Sub Read_Spawn_Soldiers(ByVal Map_Directory As String)
        Dim sr As StreamReader
        Dim data As String
        sr = File.OpenText(Map_Directory + "\Conquest\SoldierSpawns.con")
        data += sr.ReadToEnd() + vbCrLf
        sr.Close()
        Dim pos0, pos1, pos2, pos3 As Integer
        Dim t As String()
        Dim sv As Spawn_Vehicle
        pos0 = data.IndexOf("Object.create", 0) 'Position of object.create
        While pos0 <> -1
            pos1 = data.IndexOf("Object.absolutePosition", pos0) 'Position of absolutePosition
            pos2 = data.IndexOf(vbCrLf, pos0) 'Position of end of line
            sv.Name = data.Substring(pos0 + 14, pos2 - pos0 - 14)
            pos3 = data.IndexOf(vbCrLf, pos1) 'Position of end of line
            t = data.Substring(pos1 + 23, pos3 - pos1 - 23).Split(New Char() {"/"c}, 3)
            sv.X = CInt(t(0))
            sv.Y = CInt(t(1))
            sv.Z = CInt(t(2))

            Spawn_Infantry.Enqueue(sv)

            pos0 = data.IndexOf("Object.create", pos0 + 13) 'Position of object.create
        End While


    End Sub

    ''' <summary>
    ''' Writes AIpathFinding.con: a fixed comment header, then one block per search map numbered 0
    ''' to 6, each listing the spawn points from its queue, then the map-loading commands.
    ''' </summary>
    Private Sub Write_AIpathFinding(ByVal Map_Directory)
        Dim final_string As String
        Dim i As Integer
        Dim count As Integer
        Dim v As Spawn_Vehicle
        Dim sw As StreamWriter

        final_string += "rem *** pathfinding debug mode" + vbCrLf
        final_string += "rem game.aiPathfindingDebuggingActive 1" + vbCrLf
        final_string += vbCrLf
        final_string += "rem *** Set number of maps ***" + vbCrLf
        final_string += "rem ai.setNSearchMaps 2 *** DEPRICATED ***" + vbCrLf
        final_string += "rem ai.setNSearchTypes 2 *** DEPRICATED ***" + vbCrLf
        final_string += vbCrLf
        final_string += "rem *** Set number of AStar resources ***" + vbCrLf
        final_string += "rem ai.numAStarResources 12" + vbCrLf
        final_string += "rem *** Setup map parameters ***" + vbCrLf
        final_string += "rem *** Tank ***" + vbCrLf
        final_string += "rem *** searchMap name/ waterHeight/ waterDepth/maxSlope/brush/lowClipLevel/hiClipLevel/ " + vbCrLf
        final_string += "rem considerAITypes/createSecondLayerMap/ firstLevel-secondlevel-thirdlevel (for second layer map)" + vbCrLf
        final_string += "rem *** searchType name/mapNum/minSearchLevel" + vbCrLf
        final_string += ""

        final_string += "rem *** Tank ***" + vbCrLf
        final_string += "ai.addSearchMap Tank0 0 0 30 3.0 0.3 2.5 0 0 1.0/3.0/7.0" + vbCrLf
        final_string += "ai.addSearchType Tank 0 0" + vbCrLf
        ' The number after setMapSpawnPoints is the map index from the addSearchType line above,
        ' and that map's points follow on the same line.
        final_string += "ai.setMapSpawnPoints 0 "
        ' count is the last index, so an empty queue gives -1, the loop is skipped and the spawn
        ' point list stays empty. Two tanks at X 100, Z 200 and X 300, Z 400 give
        ' "ai.setMapSpawnPoints 0 100/200 , 300/400".
        count = Spawn_Tank.Count - 1
        For i = 0 To count
            v = CType(Spawn_Tank.Dequeue(), Spawn_Vehicle)
            final_string += v.X.ToString & "/" & v.Z.ToString
            'If more than one in queue, add comma.
            If i < count Then
                final_string += " , "
            End If
        Next
        final_string += vbCrLf
        final_string += "ai.setSmoothing 0 20" + vbCrLf


        final_string += "rem *** Infantry ***" + vbCrLf
        final_string += "ai.addSearchMap Infantry1 0 1.5 40 1.0 0.4 2.0 1 0 1.0/3.0/7.0" + vbCrLf
        final_string += "ai.addSearchType Infantry 1 0" + vbCrLf
        final_string += "ai.setMapSpawnPoints 1 "
        ' Map 1's list holds the vehicles the user typed as infantry, followed by the soldier
        ' spawns.
        count = Spawn_Infantry.Count - 1
        For i = 0 To count
            v = CType(Spawn_Infantry.Dequeue(), Spawn_Vehicle)
            final_string += v.X.ToString & "/" & v.Z.ToString
            'If more than one in queue, add comma.
            If i < count Then
                final_string += " , "
            End If
        Next
        final_string += vbCrLf
        final_string += "ai.setSmoothing 1 10" + vbCrLf

        final_string += "rem *** Boat ***" + vbCrLf
        final_string += "ai.addSearchMap Boat2 1 1.4 30 4.0 0.3 2.5 0 0 0/0/0" + vbCrLf
        final_string += "ai.addSearchType Boat 2 2" + vbCrLf
        final_string += "ai.setMapSpawnPoints 2 "
        count = Spawn_Boat.Count - 1
        For i = 0 To count
            v = CType(Spawn_Boat.Dequeue(), Spawn_Vehicle)
            final_string += v.X.ToString & "/" & v.Z.ToString
            'If more than one in queue, add comma.
            If i < count Then
                final_string += " , "
            End If
        Next
        final_string += vbCrLf
        final_string += "ai.setSmoothing 2 20" + vbCrLf

        final_string += "rem *** Landingcraft ***" + vbCrLf
        final_string += "ai.addSearchMap LandingCraft3 1 1.4 30 4.0 0.3 2.5 0 0 0/0/0" + vbCrLf
        final_string += "ai.addSearchType LandingCraft 3 2" + vbCrLf
        final_string += "ai.setMapSpawnPoints 3 "
        count = Spawn_LandingCraft.Count - 1
        For i = 0 To count
            v = CType(Spawn_LandingCraft.Dequeue(), Spawn_Vehicle)
            final_string += v.X.ToString & "/" & v.Z.ToString
            'If more than one in queue, add comma.
            If i < count Then
                final_string += " , "
            End If
        Next
        final_string += vbCrLf
        final_string += "ai.setSmoothing 3 20" + vbCrLf

        final_string += "rem *** Car ***" + vbCrLf
        final_string += "ai.addSearchMap Car4  0 0 35 3.0 0.3 2.5 0 0 0/0/0 " + vbCrLf
        final_string += "ai.addSearchType Car 4 0" + vbCrLf
        final_string += "ai.setMapSpawnPoints 4 "
        count = Spawn_Car.Count - 1
        For i = 0 To count
            v = CType(Spawn_Car.Dequeue(), Spawn_Vehicle)
            final_string += v.X.ToString & "/" & v.Z.ToString
            'If more than one in queue, add comma.
            If i < count Then
                final_string += " , "
            End If
        Next
        final_string += vbCrLf
        final_string += "ai.setSmoothing 4 6" + vbCrLf


        final_string += "rem *** Heli ***" + vbCrLf
        final_string += "ai.addSearchMap Heli5 0 0 20 4.0 2.0 4.5 0 0 0/0/0 " + vbCrLf
        final_string += "ai.addSearchType Heli 5 0" + vbCrLf
        final_string += "ai.setMapSpawnPoints 5 "
        count = Spawn_Heli.Count - 1
        For i = 0 To count
            v = CType(Spawn_Heli.Dequeue(), Spawn_Vehicle)
            final_string += v.X.ToString & "/" & v.Z.ToString
            'If more than one in queue, add comma.
            If i < count Then
                final_string += " , "
            End If
        Next
        final_string += vbCrLf
        final_string += "ai.setSmoothing 5 20" + vbCrLf

        final_string += "rem *** Amphibius ***" + vbCrLf
        final_string += "ai.addSearchMap Amphibius6 0 5000 30 3.0 0.3 2.5 0 0 2" + vbCrLf
        final_string += "ai.addSearchType Amphibius 6 0" + vbCrLf
        final_string += "ai.setMapSpawnPoints 6 "
        count = Spawn_Amphibius.Count - 1
        For i = 0 To count
            v = CType(Spawn_Amphibius.Dequeue(), Spawn_Vehicle)
            final_string += v.X.ToString & "/" & v.Z.ToString
            'If more than one in queue, add comma.
            If i < count Then
                final_string += " , "
            End If
        Next
        final_string += vbCrLf
        final_string += "ai.setSmoothing 6 20" + vbCrLf


        final_string += "rem *** Load maps ***" + vbCrLf
        'Command to run static objects -- should be run BEFORE ai.create AllMaps
        final_string += "ai.loadMaps" + vbCrLf
        ' Step 4's Clear_AI_Pathfinding later removes this line and the next one, leaving
        ' ai.loadMaps as the last command.
        final_string += "run StaticObjects.con" + vbCrLf
        final_string += "ai.createAllMaps" + vbCrLf


        'Write and save final_data
        sw = File.CreateText(Map_Directory + "\AIpathFinding.con")
        sw.Write(final_string)
        sw.Close()

    End Sub


    ''' <summary>
    ''' Step 4 edit of AI.con: showAIstats is switched off and "ai.showBotStats 1" becomes a line
    ''' break. Replace is exact and case-sensitive, so other spellings are left alone. The read adds
    ''' a line break, so the file grows by one line on each call.
    ''' </summary>
    Private Sub Clear_AI_Debugging(ByVal Map_Directory)
        Dim Data As String
        Dim sr As StreamReader

        sr = File.OpenText(Map_Directory + "\AI.con")
        Data += sr.ReadToEnd() & vbCrLf
        sr.Close()

        Data = Data.Replace("game.showAIstats 1", "game.showAIstats 0")
        Data = Data.Replace("ai.showBotStats 1", vbCrLf)
        Dim writer As StreamWriter = File.CreateText(Map_Directory + "\AI.con")
        writer.Write(Data)
        writer.Close()

    End Sub
    ''' <summary>
    ''' Step 4 edit of the file Write_AIpathFinding produced. The static-object run and the
    ''' createAllMaps command are removed, and the removed text leaves blank lines behind.
    ''' </summary>
    Private Sub Clear_AI_Pathfinding(ByVal Map_Directory)
        Dim Data As String
        Dim sr As StreamReader

        sr = File.OpenText(Map_Directory + "\AIpathFinding.con")
        Data += sr.ReadToEnd() & vbCrLf
        sr.Close()

        Data = Data.Replace("run StaticObjects.con", "")
        Data = Data.Replace("ai.createAllMaps", vbCrLf)
        Dim writer As StreamWriter = File.CreateText(Map_Directory + "\AIpathFinding.con")
        writer.Write(Data)
        writer.Close()
    End Sub

    ''' <summary>
    ''' Opens the tweaking form for the directory in TextBox1 and hides the wizard. Hide does not
    ''' raise Closing, so the End in Form1_Closing is not reached here.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim tweaker As Advanced_tweeking = New Advanced_tweeking()
        tweaker.Set_Map_Directory(Me.TextBox1.Text)
        tweaker.Show()

        'Lets say we just disappier here. 
        Me.Hide()
    End Sub

End Class
