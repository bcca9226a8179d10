Imports BFV_Botinator

''' <summary>
''' Runs the wizard's jobs through Form1 as a user would: buttons are pressed with PerformClick and
''' every modal dialog is answered by Answerer, in the order of the Answers queue. No test closes
''' Form1 or the tweaker, as their Closing runs End.
''' </summary>
Module Program

    ''' <summary>
    ''' Drives the wizard end to end and counts each test as passed or failed. Main starts the
    ''' Answerer timer and hands each test to Run, which clears the shared Failures, Answers,
    ''' Messages and Spawner_Names before the test and judges it after. A test must queue its dialog
    ''' answers before the click that opens the dialogs. While that click waits in a modal dialog,
    ''' the timer still ticks, finds the dialog, records its text and answers it with the next
    ''' queued answer. Every map Make_Map makes lies under one temp folder for the process, which
    ''' Main deletes at the end.
    ''' </summary>
    Dim Passed, Failed As Integer
    Dim Answers As New Queue
    Dim Messages As New ArrayList
    Dim Spawner_Names As New ArrayList
    WithEvents Answerer As New Timer

    <STAThread()> Sub Main()
        ' Copy_Files reads coop_files from the current directory, as when the program is started.
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        ' Main never runs a message loop of its own, so this timer only ticks inside the loop of a
        ' modal dialog, about every 100 ms.
        Answerer.Interval = 100
        Answerer.Start()

        ' Each test makes its own Form1 and only hides it at the end, so the wizards of earlier
        ' tests stay in Application.OpenForms.
        Run("start", AddressOf Start_Test)
        Run("navigate", AddressOf Navigate_Test)
        Run("browse for the map", AddressOf Browse_Test)
        Run("process the map", AddressOf Process_Test)
        Run("process a folder that is no map", AddressOf Process_Error_Test)
        Run("name an unknown spawner", AddressOf Unknown_Spawner_Test)
        Run("remove debugging", AddressOf Remove_Debugging_Test)
        Run("advanced tweaker", AddressOf Tweaker_Test)

        ' This one folder holds every map of this run and the NotAMap path; True deletes it with
        ' all its contents.
        Directory.Delete(Path.Combine(Path.GetTempPath(), "bfvtest" & Process.GetCurrentProcess().Id), True)
        Console.WriteLine(Passed & " passed, " & Failed & " failed")
        ' The exit code is 0 only when no test failed, so a script running the tests can tell the
        ' outcome.
        Environment.Exit(IIf(Failed = 0, 0, 1))
    End Sub

    Dim Failures As ArrayList

    ''' <summary>
    ''' An exception from the test is a failure. So is any queued answer no dialog took, as that
    ''' means an expected dialog never appeared.
    ''' </summary>
    Sub Run(ByVal Name As String, ByVal Test As MethodInvoker)
        Failures = New ArrayList
        ' Clearing these here keeps answers or messages left by one test from being used by the
        ' next.
        Answers.Clear()
        Messages.Clear()
        Spawner_Names.Clear()
        Try
            Test()
        Catch ex As Exception
            Failures.Add(ex.ToString())
        End Try
        If Answers.Count > 0 Then Failures.Add(Answers.Count & " dialog answers left unused")
        If Failures.Count = 0 Then
            Passed += 1
            Console.WriteLine("PASS " + Name)
        Else
            Failed += 1
            Console.WriteLine("FAIL " + Name)
            For Each f As String In Failures
                Console.WriteLine("     " + f)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The test goes on after a false check, so one run can report several failed checks.
    ''' </summary>
    Sub Check(ByVal Condition As Boolean, ByVal What As String)
        If Not Condition Then Failures.Add(What)
    End Sub

    ' ---------------------------------------------------------------- dialogs

    Private Sub Answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Answerer.Tick
        ' A copy is walked, as answering a dialog can close forms while the loop runs.
        For Each f As Form In New ArrayList(Application.OpenForms)
            ' Only a visible modal form counts as a dialog; the hidden wizards of earlier tests
            ' are passed over.
            If f.Modal AndAlso f.Visible Then
                ' The spawner name a Form2 asks about is recorded before the dialog is answered.
                If TypeOf f Is Form2 Then Spawner_Names.Add(CType(f, Form2).Label2.Text)
                ' A dialog type with a private msgbox_text field has that text read by reflection
                ' into Messages, where Has_Message can find it.
                Dim Text As Reflection.FieldInfo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                If Not Text Is Nothing Then Messages.Add(Text.GetValue(f))
                ' With nothing queued the dialog is unexpected, so it is logged and closed to keep
                ' the waiting click from hanging.
                If Answers.Count = 0 Then
                    Failures.Add("unexpected dialog: " & f.Text)
                    f.Close()
                Else
                    ' If answering throws, such as when no button has the queued text, the dialog
                    ' is still closed so the click can return.
                    Try
                        Answer(f, CStr(Answers.Dequeue()))
                    Catch ex As Exception
                        Failures.Add(ex.Message)
                        f.Close()
                    End Try
                End If
                ' Only one dialog is answered per tick; a dialog opened by the answer is taken on
                ' a later tick.
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' "close" closes the dialog, "folder:PATH" picks that folder in the folder dialog, and any
    ''' other answer clicks the button of that text.
    ''' </summary>
    Sub Answer(ByVal f As Form, ByVal What As String)
        If What = "close" Then
            f.Close()
        ElseIf What.StartsWith("folder:") Then
            ' The first TreeView found in the folder dialog holds the folders.
            Dim Tree As TreeView = CType(Find(f.Controls, GetType(TreeView), Nothing), TreeView)
            ' Desktop, My Computer, then the root file system, and one folder a level below it.
            Dim Node As TreeNode = Open(Open(Tree.Nodes(0), "My Computer"), Nothing).Nodes(0)
            ' Splitting on "/" with empty entries dropped skips the leading slash of an absolute
            ' path, so "folder:/tmp/x" opens "tmp" and then "x".
            For Each Part As String In What.Substring(7).Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
                Node = Open(Node, Part)
            Next
            Tree.SelectedNode = Node
            ' The button with the text OK confirms the selected node, as a user would.
            CType(Find(f.Controls, GetType(Button), "OK"), Button).PerformClick()
        Else
            ' Other answers, such as Yes, No, OK, Cancel or Heli, press the button whose text
            ' matches once its & marks are removed.
            CType(Find(f.Controls, GetType(Button), What), Button).PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Expands Node, then returns its child with exactly that text, or Node itself when Child is
    ''' Nothing. A missing child throws, which Answerer_Tick turns into a failure.
    ''' </summary>
    Function Open(ByVal Node As TreeNode, ByVal Child As String) As TreeNode
        Node.Expand()
        If Child Is Nothing Then Return Node
        For Each n As TreeNode In Node.Nodes
            If n.Text = Child Then Return n
        Next
        Throw New Exception("no folder " + Child + " under " + Node.Text)
    End Function

    ''' <summary>
    ''' Depth-first search for the first control of Kind whose text, without &amp;, equals Text; a
    ''' Nothing Text matches any text. Nothing comes back when none matches, and Answer then fails
    ''' on it, which Answerer_Tick reports.
    ''' </summary>
    Function Find(ByVal Controls As Control.ControlCollection, ByVal Kind As Type, ByVal Text As String) As Control
        For Each c As Control In Controls
            If Kind.IsInstanceOfType(c) AndAlso (Text Is Nothing OrElse c.Text.Replace("&", "") = Text) Then Return c
            Dim Inner As Control = Find(c.Controls, Kind, Text)
            If Not Inner Is Nothing Then Return Inner
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' A prefix is enough, so the checks need not spell out the whole message.
    ''' </summary>
    Function Has_Message(ByVal Start As String) As Boolean
        For Each m As String In Messages
            If m.StartsWith(Start) Then Return True
        Next
        Return False
    End Function

    ' ---------------------------------------------------------------- maps and the wizard

    Dim Map_Count As Integer

    ''' <summary>
    ''' Makes .../BfVietnam/levels/TestMapN with two US flags and one NVA flag (answered Yes, Yes,
    ''' No), two tanks, a car, one soldier spawn and more spawners as given, in CRLF.
    ''' </summary>
    Function Make_Map(ByVal More_Spawners As String) As String
        ' Each call makes a new TestMapN folder, so no two tests share map files.
        Map_Count += 1
        Dim Map As String = Path.Combine(Path.GetTempPath(), "bfvtest" & Process.GetCurrentProcess().Id & "/BfVietnam/levels/TestMap" & Map_Count)
        Directory.CreateDirectory(Map + "/Conquest")
        Directory.CreateDirectory(Map + "/Init")
        ' "|" stands for a line break. US_Base at X 512.4, Z 800 gives the area 502/790 522/810
        ' that Process_Test expects: X and Z each less and plus 10, with the fraction dropped.
        Write_File(Map + "/Conquest/ControlPoints.con", "rem flags|Object.create US_Base|Object.absolutePosition 512.4/30.7/800|Object.setTeam 1|Object.create Village|Object.absolutePosition 1000/20/1100|Object.create NVA_Base|Object.absolutePosition 1500/25/1600")
        ' The Patton and T54 spawners give 100/200 and 150/250 in the tank line, and the MUTT
        ' gives 300/400 in the car line. More_Spawners must start with "|" to join as further
        ' lines.
        Write_File(Map + "/Conquest/ObjectSpawns.con", "Object.create PattonSpawner|Object.absolutePosition 100/5/200|Object.create MUTTSpawner|Object.absolutePosition 300/5/400|Object.create T54Spawner|Object.absolutePosition 150/5/250" + More_Spawners)
        Write_File(Map + "/Conquest/SoldierSpawns.con", "Object.create SoldierSpawner|Object.absolutePosition 50/2/60")
        ' worldSize 2048 is what Process_Test looks for in AI.con in place of 1024.
        Write_File(Map + "/Init/Terrain.con", "GeometryTemplate.seaWaterLevel 10|GeometryTemplate.worldSize 2048|GeometryTemplate.yScale 0.6")
        Return Map
    End Function

    Sub Write_File(ByVal File_Name As String, ByVal Lines As String)
        Dim writer As StreamWriter = File.CreateText(File_Name)
        ' Every line, the last too, ends in CRLF, as the strings the tests search for carry
        ' vbCrLf.
        writer.Write(Lines.Replace("|", vbCrLf) + vbCrLf)
        writer.Close()
    End Sub

    Function Read_File(ByVal File_Name As String) As String
        Dim sr As StreamReader = File.OpenText(File_Name)
        Read_File = sr.ReadToEnd()
        sr.Close()
    End Function

    Function New_Wizard() As Form1
        Dim f As New Form1
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' Next to step 1, the map typed into the box, Next to step 2 with the flags answered.
    ''' </summary>
    Function Processed_Wizard(ByVal Map As String, ByVal ParamArray More_Answers() As String) As Form1
        ' The three flag answers go in first, then More_Answers for later dialogs such as the
        ' spawner kind; the queue must follow the order in which the dialogs appear.
        Dim f As Form1 = New_Wizard()
        f.Button2.PerformClick()
        f.TextBox1.Text = Map
        For Each a As String In New String() {"Yes", "Yes", "No"}
            Answers.Enqueue(a)
        Next
        For Each a As String In More_Answers
            Answers.Enqueue(a)
        Next
        ' This second Next runs the processing of step 2 while the queued answers meet its
        ' dialogs.
        f.Button2.PerformClick()
        Return f
    End Function

    Function Step_4_Wizard(ByVal Map As String) As Form1
        Step_4_Wizard = Processed_Wizard(Map)
        ' Two more Next clicks from step 2 reach step 4.
        Step_4_Wizard.Button2.PerformClick()
        Step_4_Wizard.Button2.PerformClick()
    End Function

    ''' <summary>
    ''' Index 0 among a form's child controls is the front of the z-order, so the panel with the
    ''' smallest index is the one shown.
    ''' </summary>
    Function Front_Panel(ByVal f As Form1) As Panel
        Front_Panel = f.Panel0
        For Each p As Panel In New Panel() {f.Panel1, f.Panel2, f.Panel3, f.Panel4}
            If f.Controls.GetChildIndex(p) < f.Controls.GetChildIndex(Front_Panel) Then Front_Panel = p
        Next
    End Function

    Function Buttons(ByVal f As Form1) As String
        ' Back, Next and Cancel as text, such as "False True True", for comparing and for failure
        ' messages.
        Return f.Button1.Enabled & " " & f.Button2.Enabled & " " & f.Button3.Enabled
    End Function

    ''' <summary>
    ''' The text of the setActive block of one strategic area.
    ''' </summary>
    Function Area_Block(ByVal Areas As String, ByVal Name As String) As String
        ' The name is matched with its CRLF, so a name that begins another, as Village begins
        ' Village2, is not taken for it. An absent area gives "", on which the Contains checks
        ' fail.
        Dim Start As Integer = Areas.IndexOf("aiStrategicArea.setActive " + Name + vbCrLf)
        If Start = -1 Then Return ""
        ' The block runs to the next setActive line, or to the end of the text for the last area.
        Dim Finish As Integer = Areas.IndexOf("aiStrategicArea.setActive ", Start + 1)
        If Finish = -1 Then Finish = Areas.Length
        Return Areas.Substring(Start, Finish - Start)
    End Function

    Function Spawn_Line(ByVal Path_Finding As String, ByVal Map_Number As Integer) As String
        For Each Line As String In Path_Finding.Split(New String() {vbCrLf}, StringSplitOptions.None)
            ' The space after the number keeps map 1 from matching a line of map 10.
            If Line.StartsWith("ai.setMapSpawnPoints " & Map_Number & " ") Then Return Line
        Next
        Return Nothing
    End Function

    ' ---------------------------------------------------------------- tests

    Sub Start_Test()
        Dim f As Form1 = New_Wizard()
        Check(f.Text = "BFV:Botinator" AndAlso f.Label20.Text = "Version 0.3", "title and version")
        Check(Not f.PictureBox1.Image Is Nothing AndAlso f.PictureBox1.Image.Width = 240, "logo picture loaded")
        Check(Front_Panel(f) Is f.Panel0, "Getting started in front")
        Check(Buttons(f) = "False True True", "Back disabled, Next and Cancel enabled: " + Buttons(f))
        f.Hide()
    End Sub

    Sub Navigate_Test()
        Dim f As Form1 = New_Wizard()
        f.Button2.PerformClick()
        Check(Front_Panel(f) Is f.Panel1 AndAlso Buttons(f) = "True True True", "Next goes to step 1 with all buttons on")
        f.Button1.PerformClick()
        Check(Front_Panel(f) Is f.Panel0 AndAlso Buttons(f) = "False True True", "Back goes to Getting started, forward only")
        f.Hide()

        ' Processed_Wizard already clicked Next on step 1, so step 2 has run.
        f = Processed_Wizard(Make_Map(""))
        Check(Front_Panel(f) Is f.Panel2 AndAlso f.ProgressBar1.Value > 0, "Next runs step 2 and moves the progress bar")
        f.Button2.PerformClick()
        Check(Front_Panel(f) Is f.Panel3 AndAlso Buttons(f) = "True True True", "Next goes to step 3")
        f.Button1.PerformClick()
        Check(Front_Panel(f) Is f.Panel2 AndAlso f.ProgressBar1.Value = 0, "Back goes to step 2 and zeroes the progress bar")
        f.Hide()
    End Sub

    Sub Browse_Test()
        Dim Map As String = Make_Map("")
        Dim f As Form1 = New_Wizard()
        f.Button2.PerformClick()
        Answers.Enqueue("folder:" + Map)
        f.Button4.PerformClick()
        ' The shell form of the path uses "\", so the expected text is the Make_Map path with "/"
        ' turned into "\".
        Check(f.TextBox1.Text = Map.Replace("/", "\"), "map folder in the box in the shell's form: " + f.TextBox1.Text)
        Check(Messages.Count = 0, "no message for a map folder")

        ' The temp folder is no map, so an OK for the refusal message follows the folder answer.
        Answers.Enqueue("folder:" + Path.GetTempPath())
        Answers.Enqueue("OK")
        f.Button4.PerformClick()
        Check(Has_Message("The directory you selected doesn't appear to be correct."), "a folder elsewhere is refused")
        Check(f.TextBox1.Text = Map.Replace("/", "\"), "a refused folder leaves the box as it was")

        Answers.Enqueue("Cancel")
        f.Button4.PerformClick()
        ' Messages still holds only the refusal, so cancelling gave no message.
        Check(f.TextBox1.Text = Map.Replace("/", "\") AndAlso Messages.Count = 1, "cancelling changes nothing")
        f.Hide()
    End Sub

    Sub Process_Test()
        Dim Map As String = Make_Map("")
        Dim f As Form1 = Processed_Wizard(Map)
        ' Three flags give three questions, matching the Yes, Yes, No queued by Processed_Wizard.
        Check(Messages.Count = 3 AndAlso Has_Message("Is this Flag a US Flag?" + vbCrLf + "US_Base"), "a question for each flag")

        Dim Areas As String = Read_File(Map + "/ai/StrategicAreas.con")
        Check(Areas.Contains("aiStrategicArea.create US_Base 502/790 522/810 60 land" + vbCrLf) AndAlso Areas.Contains("aiStrategicArea.create Village 990/1090 1010/1110 60 land") AndAlso Areas.Contains("aiStrategicArea.create NVA_Base 1490/1590 1510/1610 60 land"), "a create line a flag, 20 by 20 on X/Z")
        Check(Areas.IndexOf("aiStrategicArea.create NVA_Base") < Areas.IndexOf("aiStrategicArea.setActive US_Base"), "every area created before the setActive blocks")
        Dim Base As String = Area_Block(Areas, "US_Base")
        Dim Route As String = Area_Block(Areas, "Village")
        Dim NVA As String = Area_Block(Areas, "NVA_Base")
        Check(Base.Contains("addObjectTypeFlag Base") AndAlso Route.Contains("addObjectTypeFlag Route") AndAlso NVA.Contains("addObjectTypeFlag Base"), "Base for the first flag of each side, Route after it")
        Check(Base.Contains("setSide 1") AndAlso Route.Contains("setSide 1") AndAlso NVA.Contains("setSide 2"), "side 1 US, 2 NVA")
        Check(Base.Contains("addNeighbour Village") AndAlso Base.Contains("addNeighbour NVA_Base") AndAlso Not Base.Contains("addNeighbour US_Base"), "every other flag a neighbour")
        ' NVA_Base stands at 1500/25/1600, so its X/Z order position is 1500/1600.
        Check(Base.Contains("setOrderPosition Infantry 512/800") AndAlso NVA.Contains("setOrderPosition Amphibius 1500/1600"), "order positions at X/Z")

        Dim AI As String = Read_File(Map + "/AI.con")
        Check(AI.Contains("2048 2048") AndAlso Not AI.Contains("1024 1024"), "world size in AI.con")
        Dim Path_Finding As String = Read_File(Map + "/AIpathFinding.con")
        Check(Spawn_Line(Path_Finding, 0) = "ai.setMapSpawnPoints 0 100/200 , 150/250", "tanks: " & Spawn_Line(Path_Finding, 0))
        Check(Spawn_Line(Path_Finding, 1) = "ai.setMapSpawnPoints 1 50/60", "infantry: " & Spawn_Line(Path_Finding, 1))
        Check(Spawn_Line(Path_Finding, 4) = "ai.setMapSpawnPoints 4 300/400", "cars: " & Spawn_Line(Path_Finding, 4))
        ' With no heli spawner, the line for map 5 still exists, with nothing after its space.
        Check(Spawn_Line(Path_Finding, 5) = "ai.setMapSpawnPoints 5 ", "no helis: " & Spawn_Line(Path_Finding, 5))

        Check(File.Exists(Map + "/singleplayer/ControlPoints.con") AndAlso File.Exists(Map + "/singleplayer/ObjectSpawns.con"), "Conquest files in singleplayer")
        Check(Directory.Exists(Map + "/Pathfinding"), "Pathfinding folder added")
        Check(f.TextBox2.Text.TrimEnd().EndsWith("Done.") AndAlso Buttons(f) = "True True True", "Done. and all buttons enabled")
        f.Hide()
    End Sub

    Sub Process_Error_Test()
        ' This folder is never made, so processing fails and a single OK answers the error
        ' message.
        Dim Map As String = Path.Combine(Path.GetTempPath(), "bfvtest" & Process.GetCurrentProcess().Id & "/BfVietnam/levels/NotAMap")
        Dim f As Form1 = New_Wizard()
        f.Button2.PerformClick()
        f.TextBox1.Text = Map
        Answers.Enqueue("OK")
        f.Button2.PerformClick()
        Check(Has_Message("An error occured processing your files."), "the error message")
        Check(Buttons(f) = "True False True", "only Back and Cancel enabled: " + Buttons(f))
        f.Hide()
    End Sub

    Sub Unknown_Spawner_Test()
        Dim Map As String = Make_Map("|Object.create MysterySpawner|Object.absolutePosition 700/5/800")
        ' Heli, queued after the flag answers, answers the kind dialog for MysterySpawner at
        ' 700/800.
        Dim f As Form1 = Processed_Wizard(Map, "Heli")
        Check(Spawner_Names.Count = 1 AndAlso CStr(Spawner_Names(0)) = "MysterySpawner", "the dialog shows the spawner's name")
        Dim Path_Finding As String = Read_File(Map + "/AIpathFinding.con")
        Check(Spawn_Line(Path_Finding, 5) = "ai.setMapSpawnPoints 5 700/800", "a Heli stands in the Heli line: " & Spawn_Line(Path_Finding, 5))
        f.Hide()

        Map = Make_Map("|Object.create MysterySpawner|Object.absolutePosition 700/5/800")
        ' close shuts the kind dialog without a choice.
        f = Processed_Wizard(Map, "close")
        Check(Not Read_File(Map + "/AIpathFinding.con").Contains("700/800"), "no choice leaves the spawner out")
        f.Hide()
    End Sub

    Sub Remove_Debugging_Test()
        Dim Map As String = Make_Map("")
        Dim f As Form1 = Step_4_Wizard(Map)
        Dim AI As String = Read_File(Map + "/AI.con")
        Check(AI.Contains("game.showAIstats 0") AndAlso Not AI.Contains("game.showAIstats 1") AndAlso Not AI.Contains("ai.showBotStats 1"), "AI.con without debugging")
        Dim Path_Finding As String = Read_File(Map + "/AIpathFinding.con")
        Check(Not Path_Finding.Contains("run StaticObjects.con") AndAlso Not Path_Finding.Contains("ai.createAllMaps") AndAlso Path_Finding.Contains("ai.loadMaps"), "AIpathFinding.con keeps only ai.loadMaps")
        Check(Front_Panel(f) Is f.Panel4 AndAlso Buttons(f) = "False False True" AndAlso f.Button3.Text = "Finish", "step 4 with Finish")
        f.Hide()
    End Sub

    Sub Tweaker_Test()
        Dim Map As String = Make_Map("")
        Dim f As Form1 = Step_4_Wizard(Map)
        f.Button5.PerformClick()
        Dim Tweaker As Advanced_tweeking = Nothing
        For Each Open_Form As Form In Application.OpenForms
            ' The tweaker is found among the open forms, as the wizard does not hand it out.
            If TypeOf Open_Form Is Advanced_tweeking Then Tweaker = Open_Form
        Next
        Check(Not Tweaker Is Nothing AndAlso Tweaker.Visible AndAlso Not f.Visible, "the tweaker shows and the wizard hides")
        Check(Tweaker.Label2.Text = Map, "the tweaker shows the map folder")

        Tweaker.ComboBox1.SelectedItem = "AI.con"
        Tweaker.Button1.PerformClick()
        Check(Tweaker.TextBox1.Text.Contains("game.showAIstats 0"), "AI.con opened")
        Tweaker.TextBox1.Text = Tweaker.TextBox1.Text.Replace("game.showAIstats 0", "game.showAIstats 1")
        Tweaker.Button2.PerformClick()
        Check(Read_File(Map + "/AI.con").Contains("game.showAIstats 1"), "the saved edit stands in the file")

        ' Cleared so the count holds only the message for the missing file.
        Messages.Clear()
        ' Without the file, Button1 cannot open it and shows its message.
        File.Delete(Map + "/ai/StrategicAreas.con")
        Tweaker.ComboBox1.SelectedItem = "ai\StrategicAreas.con"
        Answers.Enqueue("OK")
        Tweaker.Button1.PerformClick()
        Check(Messages.Count = 1 AndAlso Has_Message("Could not open ai\StrategicAreas.con"), "a missing file gives a message")
        ' Hidden, not closed, since its Closing ends the program.
        Tweaker.Hide()
    End Sub

End Module
