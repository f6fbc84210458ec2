Public Class OGU

    'Register with Product Key Verification
    Public OGU_Fold As String = CurDir()
    ''' <summary>
    ''' OGU_Full is fixed from the working directory when the form is created. Later directory
    ''' changes do not move it, unlike OGU.ini, which is opened by relative name.
    ''' </summary>
    Public OGU_File As String = "OGU.win"
    Public OGU_Full As String = OGU_Fold & "\" & OGU_File
    ''' <summary>
    ''' Stays True until Form1_Load accepts a key. Every save path checks it.
    ''' </summary>
    Public OGU_Demo As Boolean = True
    Public OGU_Valid As Boolean = False
    Public OGU_Vers As String = "2.03"
    Public OGU_UserKey As String = ""
    Public OGU_Serial As String = ""
    Public OGU_Vendor As String = "DRALALIO"
    Public OGU_Encrypt As String = "PRODUCT_KEY_SALT_PLACEHOLDER"
    ''' <summary>
    ''' After each run, oldList holds the faces in file order and newList holds them in sorted
    ''' order. Both are refilled, never replaced.
    ''' </summary>
    Public oldList As New Collection
    Public newList As New Collection
    Public inputDirectory As String = ""
    Public outputDirectory As String = ""
    Dim messageSize As Integer = 0

#Region "Registration Key"

    ''' <summary>
    ''' Only the first line of the file is used. An empty file gives no line, which has length 0 and
    ''' is therefore rejected.
    ''' </summary>
    Private Sub LoadFile_ProductKey()

        'Open Product Key File
        Dim X As IO.StreamReader = IO.File.OpenText(OGU_Full)

        'Record Product Key
        OGU_UserKey = X.ReadLine
        X.Close()

    End Sub

    Private Sub Get_User_ProductKey()

        OGU_UserKey = InputBox("Enter Product Key Issued by Seller" + Chr(13) _
                  + "(with or without the dash '-' marks)" + Chr(13) + Chr(13) _
                  + "Your product key does not contain the letter 'O'," + Chr(13) _
                  + "only the number Zero '0' is used in Product Key.", _
                  "OGU - Product Key Validation", "Enter Product Key Here")

    End Sub

    Private Sub SaveFile_ProductKey()

        'Open Product Key File
        Dim mfil As IO.StreamWriter = IO.File.CreateText(OGU_Full)

        'Record Product Key
        mfil.WriteLine(OGU_UserKey)
        mfil.Close()

    End Sub

    ''' <summary>
    ''' Sets OGU_Valid, and for accepted lengths OGU_Serial, from OGU_UserKey. The key carries five
    ''' serial characters and twenty check characters, and the check characters must equal a value
    ''' computed from OGU_Encrypt and the serial.
    ''' </summary>
    Private Sub Validate_ProductKey()

        Dim TIF As String = ""          'Transposed Inverted Flagged
        Dim TIV As String = ""          'Transposed Inverted Validated
        Dim TI As String = ""           'Transposed Inverted
        Dim sX As String = ""           'Transposed Inverted Dummy

        Dim byteX As Integer
        Dim iX As Integer
        Dim iC As Integer
        Dim iV As Integer               'Current Product Key Byte Value
        Dim iPos As Integer             'Position in PDV

        Dim TIS As String = ""          'Transposed Inverted Serialization
        Dim PDV As String = "0123456789ABCDEFGHIJKLMNPQRSTUVWXYZ"
        Dim PKB As String               'Product Key Bytes

        Dim LimitA As Integer
        Dim LimitB As Integer
        Dim LimitC As Integer

        Dim Limit As Boolean = True

        'If Validated Then
        If Limit = (Len(OGU_UserKey) = 34) Then

            ' In the 34-character form the five serial characters sit at positions 4, 11, 18, 25
            ' and 32. The twenty check characters are read in pairs around them. Positions 1, 7,
            ' 8, 14, 15, 21, 22, 28 and 29 are never read.
            TIF = Mid(OGU_UserKey, 4, 1)
            TIF = TIF & Mid(OGU_UserKey, 11, 1)
            TIF = TIF & Mid(OGU_UserKey, 18, 1)
            TIF = TIF & Mid(OGU_UserKey, 25, 1)
            TIF = TIF & Mid(OGU_UserKey, 32, 1)

            ' OGU_Serial is set only for the two accepted lengths. For any other length it keeps
            ' its previous value.
            OGU_Serial = TIF
            TIV = Mid(OGU_UserKey, 2, 2)
            TIV = TIV & Mid(OGU_UserKey, 5, 2)
            TIV = TIV & Mid(OGU_UserKey, 9, 2)
            TIV = TIV & Mid(OGU_UserKey, 12, 2)
            TIV = TIV & Mid(OGU_UserKey, 16, 2)
            TIV = TIV & Mid(OGU_UserKey, 19, 2)
            TIV = TIV & Mid(OGU_UserKey, 23, 2)
            TIV = TIV & Mid(OGU_UserKey, 26, 2)
            TIV = TIV & Mid(OGU_UserKey, 30, 2)
            TIV = TIV & Mid(OGU_UserKey, 33, 2)

        ElseIf Limit = (Len(OGU_UserKey) = 30) Then

            TIF = Mid(OGU_UserKey, 4, 1)
            TIF = TIF & Mid(OGU_UserKey, 10, 1)
            TIF = TIF & Mid(OGU_UserKey, 16, 1)
            TIF = TIF & Mid(OGU_UserKey, 22, 1)
            TIF = TIF & Mid(OGU_UserKey, 28, 1)

            OGU_Serial = TIF
            TIV = Mid(OGU_UserKey, 2, 2)
            TIV = TIV & Mid(OGU_UserKey, 5, 2)
            TIV = TIV & Mid(OGU_UserKey, 8, 2)
            TIV = TIV & Mid(OGU_UserKey, 11, 2)
            TIV = TIV & Mid(OGU_UserKey, 14, 2)
            TIV = TIV & Mid(OGU_UserKey, 17, 2)
            TIV = TIV & Mid(OGU_UserKey, 20, 2)
            TIV = TIV & Mid(OGU_UserKey, 23, 2)
            TIV = TIV & Mid(OGU_UserKey, 26, 2)
            TIV = TIV & Mid(OGU_UserKey, 29, 2)

        End If

        ' The seed is OGU_Encrypt followed by the five serial characters, so changing OGU_Encrypt
        ' changes the expected check characters for every key.
        TIS = OGU_Encrypt + OGU_Serial

        'Incremental Serialization
        Do While Len(TIS) < 20

            'Catch String Initialization
            sX = ""
            For iC = 1 To Len(TIS)

                'AutoIncrement One Integer
                sX = sX + Chr(Asc(Mid(TIS, iC, 1)) + 1)

            Next

            'Add Generated Inverted Transpositions
            TIS = TIS + sX

        Loop

        ' Appends one "~" when the length is a multiple of 5 between 5 and 100. At most one is
        ' ever added: after a match the length is one above LimitA, and every later LimitA is at
        ' least four further on. Example: length 25 becomes 26, and length 23 stays 23.
        LimitA = 5
        Do While LimitA <= 100

            If Len(TIS) = LimitA Then

                'Incremental Addition to string length
                'Of 20 Characters
                TIS = TIS + "~"

            End If

            LimitA = LimitA + 5

        Loop

        'Minimum TIS to Validate = 20+ Characters
        'All product keys will have 20 bytes
        PKB = ""
        ' PKB starts as twenty characters of code 1, so the result depends only on TIS.
        LimitB = 0
        Do While LimitB <= 19

            'Initialize Product Key String
            'To 20 Byte Product Key
            PKB = PKB + Chr(1)

            LimitB = LimitB + 1

        Loop

        iC = 1

        'Perform cyclic addition on incremental difference
        LimitC = 1
        ' Makes thirty full passes over TIS. Each character's code minus 32 is added, modulo 256,
        ' to one PKB position. The position advances with every character and carries over from
        ' one pass to the next.
        Do While LimitC <= 30

            For iX = 1 To Len(TIS)

                'Alternate adding every 20th character in TIS
                'Using modulu to divide by 256

                'Base is 256
                byteX = Asc(Mid(TIS, iX, 1))

                'Convert to standard base 0 Characters
                byteX = byteX - 32

                'Add TIS Value to PKB Values Stepwise
                sX = ""

                For iC2 = 1 To 20

                    'Set Current PKB Character
                    iV = Asc(Mid(PKB, iC2, 1))

                    If iC2 = iC Then

                        'If Current is Same as current string character
                        'Add value mod 256
                        sX = sX + Chr((iV + byteX) Mod 256)

                    Else

                        'Maintain Current String Character Value
                        sX = sX + Chr(iV)

                    End If

                Next

                PKB = sX
                iC = iC + 1     'Incremental Addition to iC Loop
                ' iC wraps from 20 back to 1, so additions reach only positions 1 to 19. Position
                ' 20 keeps code 1 in every key.
                If iC = 20 Then iC = 1

            Next

            'Incremental Addition to LimitC Loop
            LimitC = LimitC + 1

        Loop

        'Convert from 256 Base to PDV Base
        TI = ""
        iC = 1
        For iX = 1 To 20

            ' Len(PDV) is 35: ten digits and the 25 letters other than O, matching the prompt.
            ' iPos runs from 0 to 34 and 0 is moved to 1, so codes 35 and 36 both give "0" and the
            ' last PDV character is never produced. Example: code 71 Mod 35 = 1 gives "0", and
            ' code 72 gives 2, which is "1". Position 20, still at code 1, always gives "0".
            iPos = Asc(Mid(PKB, iC, 1)) Mod Len(PDV)

            If iPos = 0 Then

                iPos = 1

            End If

            'Add Matching PDV Character
            TI = TI + Mid(PDV, iPos, 1)

            iC = iC + 1

        Next iX

        'Verify Serialization Input with computed output
        If TIV = TI Then

            OGU_Valid = True

        Else '(TIV = TI) Then

            OGU_Valid = False

        End If


    End Sub


#End Region
#Region "OGU"
    ''' <summary>
    ''' One face line with the group and material in force where it appeared. Each field holds the
    ''' text after its prefix.
    ''' </summary>
    Public Structure GUF
        Dim group As String
        Dim usemtl As String
        Dim face As String
    End Structure

    Private Structure GlobalData
        Dim fileHeader As Collection
        Dim fileBody As Collection
        Dim containsData As Boolean
        Dim objState As Integer         ' 0 = USort, 1 = GSort, 2 = No sorting/normal
        Dim loadedFile As String
        Dim savedFile As String
        Dim totalLines As Double        'set to double for progress bar calculation
        Dim dialogFilter As String      'Filter variable for Open/File Dialog
        ''' <summary>
        ''' 1 means a stop was requested. Every long loop polls it after HandleMessages.
        ''' </summary>
        Dim stopProcess As Integer      't/f to stop processing
        Dim exitButton As Boolean       'exit button clicked, used for testing that the message should display for form_closing if false
        Dim autoSave As Boolean         'True/False for saving the file automatically or making user use 'save'
        Dim saveEnabled As Boolean      'True/False if the file should save - THIS CAN BE CALLED BY SAVE BUTTON. Exists for easier auto save ability
        Dim batchProcessing As Boolean  'True/False for the Settings dialog's batch processing mode
    End Structure

    Dim GD As GlobalData                'globals structures

    ''' <summary>
    ''' Resets per-run state. Settings are read from OGU.ini only when a key was accepted. Otherwise
    ''' both flags default to True, which has no effect in demo mode because writeToFile also
    ''' requires Not OGU_Demo.
    ''' </summary>
    Public Sub initialize()

        'declare global variables

        GD.loadedFile = String.Empty
        GD.savedFile = String.Empty
        GD.objState = 0

        'initialize open/save dialog filter to OBJ
        GD.dialogFilter = "Object Files (*.obj)|*.obj|All Files (*.*)|*.*"

        'Object does not contain data
        GD.containsData = False

        'do not stop process
        GD.stopProcess = 0

        'initialize total # of lines with zero
        GD.totalLines = 0

        'close not set
        GD.exitButton = False

        'restore settings, but disable auto save if in demo mode
        Dim fi As System.IO.StreamReader
        If OGU_Demo Then
            mnuOptionsAutoSaveEnabled.Enabled = False
        End If

        'Dir(filepath, FileAttribute.Normal) ONLY WORKS IF IT'S A NORMAL FILE....use it...
        If Dir("OGU.ini", FileAttribute.Normal) <> "" And Not OGU_Demo Then

            'Open and close file
            fi = IO.File.OpenText("OGU.ini")

            'Read OGU.ini file for settings
            readOGUSettings(fi)

            'close file
            fi.Close()

        Else

            'no file exists, so initialize to defaults
            GD.autoSave = True
            GD.saveEnabled = True

        End If

    End Sub

    ''' <summary>
    ''' Decides demo mode before initialize() runs, because initialize() uses OGU_Demo to decide
    ''' whether OGU.ini is read and whether the auto save option can be changed.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles Me.Load  'This applies to anything regarding a registration database

        'Register with Product Key Verification
        ' If file exists
        If System.IO.File.Exists(OGU_Full) Then

            'Then Read Product Key//contains serial number as well
            LoadFile_ProductKey()

            'Verify
            Validate_ProductKey()

            If OGU_Valid = False Then

                ' A rejected key file is deleted, so the next start asks for a key again instead
                ' of failing on the same file.
                OGU_Demo = True

                'Delete the file - Allows Easy DEMO
                System.IO.File.Delete(OGU_Full)

                'Set OGU into Demo mode (small popup)
                MsgBox("OGU will run in DEMO Mode.", , "Demonstration of OGU")
                Me.Text = Me.Text + " DEMO"

            Else

                OGU_Demo = False

            End If

        Else        'ELSE AFTER VALIDATION

            'Get Product Key From User
            Get_User_ProductKey()

            'WRITE PRODUCT KEY to OGU_Full
            SaveFile_ProductKey()

            ' The entered key is written before it is checked. A valid key stays on disk for later
            ' starts, and an invalid one is deleted below.
            Validate_ProductKey()

            'When supplied, begin
            If OGU_Valid Then

                OGU_Demo = False
                MsgBox("Thanks for purchasing OGU.", , "THANK YOU")

            Else                    'ELSE AFTER PRODUCT KEY RETRIEVAL 

                OGU_Demo = True
                System.IO.File.Delete(OGU_Full)

                'Delete the file - Allows Easy DEMO
                'Set OGU into Demo mode (small popup)
                MsgBox("Invalid Product Key!!!" + Chr(13) + Chr(13) + "OGU will run in DEMO Mode.", , "Demonstration of OGU")
                Me.Text = Me.Text + " DEMO"

            End If

        End If

        'Initialize Data
        initialize()

    End Sub

    ''' <summary>
    ''' Reads the loaded file, sorts its faces and, when saving is enabled, writes the result. With
    ''' auto save on, the destination is asked for first.
    ''' </summary>
    Public Sub processFile()

        Dim currentBlock As GUF
        currentBlock = Nothing

        Dim totalLines As Double = 0
        Dim lineType As String
        Dim result As String
        Dim lines As New Collection
        Dim header As New Collection
        Dim body As New Collection
        Dim objState As Integer = 0       '0 objects with groups, 1 objects w/o groups, 2 objects w/o objects
        Dim currentGroup As String = String.Empty
        Dim currentUsemtl As String = String.Empty
        Dim currentLineNumber As Integer = 0
        Dim containsGroups As Boolean = False
        Dim containsMtlUsing As Boolean = False

        Dim fi As System.IO.StreamReader

        'If form contains processed data, then clear it
        'Clear off the list boxes, clear global data, and progress bar
        clearContents()

        'check to make sure file exists
        If System.IO.File.Exists(GD.loadedFile) = False Then
            System.Windows.Forms.MessageBox.Show("The file you are trying to load does not exist...")
        Else

            'save file with whatever setting is enabled
            If (OGU_Demo <> True And GD.autoSave = True) Then
                ' saveFile returns 1 when the dialog is cancelled or the name matches the loaded
                ' file. CBool(1) is True, so the run is abandoned before any reading and the
                ' buttons are restored.
                If CBool(saveFile()) Then                                          '"FAIL" - cancel operation is coded to return 1
                    btnProcess.Enabled = True
                    mnuExecuteProcess.Enabled = True
                    btnStop.Enabled = False
                    mnuExecuteStop.Enabled = False
                    Exit Sub
                End If
            End If

            'disable demo setting
            mnuOptionsAutoSaveEnabled.Enabled = False

            'At this point, the file still has not been loaded
            'show the user that something IS being done and A. Let them see how long it is taking and B. Show that it is not hung up

            lblStatus.Text = "Reading file..."
            btnStop.Enabled = True
            mnuExecuteStop.Enabled = True

            fi = System.IO.File.OpenText(GD.loadedFile)


            'perform initial break down by reading each 
            'line into a collection 'lines'
            'Read until end of file (peek returns -1 for end of file)
            Do Until fi.Peek() = -1

                result = fi.ReadLine
                If result.Length = 0 Then
                    lineType = ""
                Else
                    lineType = result.Substring(0, 1)
                End If

                ' Lines are classified by their first character only. Any line starting with g, u
                ' or f is kept for sorting. Everything else, blank lines included, goes to the
                ' header and is written back unchanged ahead of the faces.
                If lineType = "g" Then
                    containsGroups = True
                    lines.Add(result)
                    totalLines += 1
                ElseIf lineType = "u" Then
                    containsMtlUsing = True
                    lines.Add(result)
                    totalLines += 1
                ElseIf lineType = "f" Then
                    lines.Add(result)
                    totalLines += 1
                Else
                    header.Add(result)
                End If

                'handle any messages that may block the main thread while in processing
                HandleMessages()

                'if user clicks stop then exit while running
                If GD.stopProcess = 1 Then
                    fi.Close()
                    clearContents()
                    Exit Sub
                End If

            Loop

            'Clean-Up and catch any left over lines
            fi.Close()

            'Set total lines within structure
            GD.totalLines = lines.Count

            'Determine the state of the file in order to sort it properly.
            If containsGroups = False And containsMtlUsing = True Then
                ' Groups, with or without usemtl, select state 1 (GSort), usemtl alone selects
                ' state 0 (USort), and neither selects state 2 (order kept).
                objState = 0
            ElseIf containsGroups = True Then
                objState = 1
            ElseIf containsGroups = False And containsMtlUsing = False Then
                objState = 2
            End If
            GD.objState = objState

            'Based on the file state, sort the file accordingly

            'second for statement for sorting
            For Each result In lines

                If result.Length = 0 Then
                    lineType = ""
                Else
                    lineType = result.Substring(0, 1)
                End If

                ''0 objects with groups, 1 objects w/o groups, 2 objects w/o objects
                If objState = 0 Then        'objects w/ groups

                    If lineType = "u" Then
                        ' Substring(7) drops "usemtl ". A u line shorter than seven characters
                        ' throws here. The Substring(2) calls below drop "f " or "g " the same way.
                        currentUsemtl = result.Substring(7)        'remove usemtl from string
                    ElseIf lineType = "f" Then
                        currentBlock.group = String.Empty
                        ' Faces before the first usemtl get an empty material.
                        currentBlock.usemtl = currentUsemtl
                        currentBlock.face = result.Substring(2)        'remove face notation from string
                        ' GUF is a structure, so Add stores a copy. Reusing currentBlock for the
                        ' next face does not alter faces already added.
                        body.Add(currentBlock)
                    End If

                ElseIf objState = 1 Then    'objects w/o groups

                    If lineType = "g" Then
                        currentGroup = result.Substring(2)        'remove object notation from string
                    ElseIf lineType = "u" Then
                        currentUsemtl = result.Substring(7)        'remove usemtl from string
                    ElseIf lineType = "f" Then
                        ' Faces before the first g line get an empty group.
                        currentBlock.group = currentGroup
                        currentBlock.usemtl = currentUsemtl
                        currentBlock.face = result.Substring(2)        'remove face notation from string
                        body.Add(currentBlock)
                    End If

                ElseIf objState = 2 Then    'objects standing alone (no groups, no usemtl)

                    If lineType = "f" Then
                        currentBlock.group = String.Empty
                        currentBlock.usemtl = String.Empty
                        currentBlock.face = result.Substring(2)        'remove face notation from string
                        body.Add(currentBlock)
                    End If

                End If

                'if user clicks stop then exit while running
                If GD.stopProcess = 1 Then
                    clearContents()
                    Exit Sub
                End If

                HandleMessages()

                UpdateProgressBar(currentLineNumber)
                currentLineNumber += 1

            Next

            'copy list for future use before sorting it
            copyListProtect(oldList, body)

            ' oldList was filled just above, before the sort empties and refills body.
            lblStatus.Text = "Sorting file..."

            'sort
            If objState = 0 Then
                ' Both sorts rearrange body in place, so the same collection reaches GD.fileBody
                ' and writeToFile.
                USort(body)
            ElseIf objState = 1 Then
                'sort with the g functionality
                GSort(body)
            End If

            'DONE SORTING, so exit that thread if user clicks stop
            If GD.stopProcess = 1 Then
                ' USort and GSort stop early when the flag is set, so a stop during the sort ends
                ' the run at this check.
                clearContents()
                Exit Sub
            End If

            'Store Data or Recall Data
            GD.fileHeader = header
            GD.fileBody = body
            GD.containsData = True

            'Save the newly sorted list for future use debugging purposed
            copyListProtect(newList, body)

            'write file

            'check to see if there is data in values structure
            'if it is, then check whether the user wants to
            'save out the file (autosave) and then save out.

            writeToFile(header, body)

            'if it is done saving and user clicked cancel, then clear contents and reset button
            If GD.stopProcess = 1 Then
                clearContents()
                Exit Sub
            End If

            'Notify user file is loaded and ready to be viewed or saved
            mnuViewPreviewFileStructure.Enabled = True
            ViewFiles.showFilesContents()
            ViewFiles.Show()
            btnSave.Enabled = True
            mnuFileSave.Enabled = True
            btnStop.Enabled = False
            mnuExecuteStop.Enabled = False

            If Not OGU_Demo Then
                mnuOptionsAutoSaveEnabled.Enabled = True
            End If

        End If      'file exists or not

    End Sub

    ''' <summary>
    ''' Writes only when not in demo mode and saveEnabled is set. Otherwise only the status text
    ''' changes. Lines end with a line feed alone.
    ''' </summary>
    Public Sub writeToFile(ByRef listHeader As Collection, ByRef list As Collection)

        Dim currentGroup As String = String.Empty
        Dim currentUsemtl As String = String.Empty
        Dim counter As Integer = 0
        Dim file As System.IO.StreamWriter

        If Not OGU_Demo And GD.saveEnabled Then

            ' Progress counts header and body lines together.
            GD.totalLines = listHeader.Count + list.Count
            file = System.IO.File.CreateText(GD.savedFile)

            lblStatus.Text = "Writing processed file..."

            'first, write any header comments or statements prior to object or face declaration
            For Each comment In listHeader
                file.Write(comment)
                file.Write(vbLf)
                counter += 1
                UpdateProgressBar(counter)
                If GD.stopProcess = 1 Then
                    ' On stop the file is closed where it is, leaving the lines written so far on
                    ' disk.
                    file.Close()
                    Exit Sub
                End If
            Next

            'now, write the process contents to the file
            For Each item In list

                Dim face As GUF = CType(item, GUF)

                ' A new group writes a g line and its usemtl line together, even when the material
                ' matches the previous group, but no usemtl line for faces without a material. In
                ' state 0 every group is empty, like the starting currentGroup, so no g line is
                ' written and only material changes appear. In state 2 neither line appears.
                If face.group <> currentGroup Then        'now a group contains a usemtl, whether in the inital or second process

                    currentGroup = face.group
                    currentUsemtl = face.usemtl
                    file.Write("g " & currentGroup)
                    file.Write(vbLf)
                    If currentUsemtl <> String.Empty Then
                        file.Write("usemtl " & currentUsemtl)
                        file.Write(vbLf)
                    End If

                Else

                    If face.usemtl <> currentUsemtl Then

                        currentUsemtl = face.usemtl
                        file.Write("usemtl " & currentUsemtl)
                        file.Write(vbLf)

                    End If

                End If

                file.Write("f " & face.face)
                file.Write(vbLf)

                'handle any messages that may block the main thread while in processing
                HandleMessages()

                'increment current line and update progress bar
                counter += 1
                UpdateProgressBar(counter)

                'if user clicks stop then exit while running
                If GD.stopProcess = 1 Then
                    file.Close()
                    Exit Sub
                End If
            Next

            'set saved file name into lblbox
            lblSavedFileName.Text = GD.savedFile

            file.Close()
            lblStatus.Text = "Processing finished, File Saved..."


        Else

            lblStatus.Text = "Processing finished..."

        End If

    End Sub

    ''' <summary>
    ''' Appends list2 to list1, then empties list2 so it can be refilled.
    ''' </summary>
    Public Sub addList(ByRef list1 As Collection, ByRef list2 As Collection)

        For Each item In list2
            list1.Add(item)
        Next

        list2.Clear()

    End Sub

    ''' <summary>
    ''' Replaces the contents of list1 with those of list2 and leaves list2 as it was.
    ''' </summary>
    Public Sub copyListProtect(ByRef list1 As Collection, ByRef list2 As Collection)

        list1.Clear()

        For Each item In list2
            list1.Add(item)
        Next

    End Sub

    ''' <summary>
    ''' Replaces the contents of list1 with those of list2, then empties list2. The caller's
    ''' collection object is refilled, not replaced.
    ''' </summary>
    Public Sub copyList(ByRef list1 As Collection, ByRef list2 As Collection)

        list1.Clear()

        For Each item In list2
            list1.Add(item)
        Next

        list2.Clear()

    End Sub

    ''' <summary>
    ''' Orders faces by material, with materials in order of first appearance and faces within a
    ''' material in their original order. Each pass takes the material of the first remaining face,
    ''' moves every face with that material to sortedList, and keeps the rest for the next pass.
    ''' Example: materials a, b, a, c give a, a, b, c.
    ''' </summary>
    Public Sub USort(ByRef list As Collection)
        Dim material As String = String.Empty
        Dim otherMaterials As New Collection
        Dim sortedList As New Collection
        Dim counter As Integer = 0

        ' Sets totalLines to this list's size. GSort restores its own total after each call.
        GD.totalLines = list.Count

        Do While list.Count > 0

            For Each item In list

                Dim line As GUF = CType(item, GUF)

                If material = String.Empty Then
                    material = line.usemtl
                End If

                If line.usemtl = material Then
                    sortedList.Add(line)
                    counter += 1
                Else
                    otherMaterials.Add(line)
                End If

                HandleMessages()

                ' Progress is drawn only in state 0, because under GSort the counter restarts for
                ' each group.
                If GD.objState = 0 Then
                    UpdateProgressBar(counter)
                End If

                'User canceled Sort - Exit
                If GD.stopProcess = 1 Then
                    Exit Sub
                End If

            Next

            material = String.Empty
            copyList(list, otherMaterials)

        Loop

        copyList(list, sortedList)

    End Sub

    ''' <summary>
    ''' Orders faces by group in order of first appearance, then by material within each group
    ''' through USort. Within one group and material the original order is kept.
    ''' </summary>
    Public Sub GSort(ByRef list As Collection)
        ' Nothing until a pass takes its group, since faces before the first g line have the
        ' empty group.
        Dim group As String = Nothing
        Dim sortedList As New Collection
        Dim otherGroups As New Collection
        Dim Grouped As New Collection
        Dim counter As Integer = 0
        Dim totalLine As Integer = list.Count

        GD.totalLines = totalLine

        Do While list.Count > 0

            For Each item In list

                Dim line As GUF = CType(item, GUF)

                If group Is Nothing Then
                    group = line.group
                End If

                If line.group = group Then
                    Grouped.Add(line)
                    counter += 1

                Else

                    otherGroups.Add(line)

                End If

                HandleMessages()

                UpdateProgressBar(counter)

                'User canceled Sort - Exit
                If GD.stopProcess = 1 Then
                    ' On stop, the groups already sorted are discarded. The caller sees the stop
                    ' flag and clears everything.
                    otherGroups.Clear()
                    Grouped.Clear()
                    sortedList.Clear()
                    Exit Sub
                End If


            Next

            group = Nothing
            USort(Grouped)
            ' USort has just replaced totalLines with the group's size. Restoring the whole count
            ' keeps the progress fraction right.
            GD.totalLines = totalLine
            ' addList empties Grouped, so the next pass starts with it empty.
            addList(sortedList, Grouped)
            copyList(list, otherGroups)

        Loop

        copyList(list, sortedList)

    End Sub

    Public Sub GUSort(ByRef list As Collection)
        Dim group As String = String.Empty
        Dim newEmptyList As New Collection
        Dim newList As New Collection

        'Grab sorted Group
        For Each line In list

            Dim face As GUF = CType(line, GUF)

            'set first key
            If group = String.Empty Then
                group = face.group
            End If

            If face.group = group Then

                newEmptyList.Add(face)

            Else

                'USort the grouping
                USort(newEmptyList)

                'Add the grouped USort to newList
                addList(newList, newEmptyList)

                'Set Next Group
                group = face.group

                'Add Found Group to Processing List
                newEmptyList.Add(face)


            End If

            HandleMessages()

        Next

        copyList(list, newList)

    End Sub

    ''' <summary>
    ''' Returns 0 when a file was chosen and 1 when cancelled. A new load clears the shown save name
    ''' and disables saving until the file is processed again.
    ''' </summary>
    Public Function loadFile()

        'create new openfiledialog object
        Dim fd As New System.Windows.Forms.OpenFileDialog

        'set filter and directory
        fd.Filter = GD.dialogFilter
        fd.InitialDirectory = System.IO.Directory.GetCurrentDirectory()

        'returns 0 for success, -1 if not able to run, and 1 to stop...
        Dim result As Integer = -1  '-1 by default

        'open dialog and get result
        If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then

            'now set global variables and text boxes
            If fd.FileName <> "" Then
                mnuViewPreviewFileStructure.Enabled = False
                'a load during a run stops that run, so Process starts the next run alone
                If btnStop.Enabled Then GD.stopProcess = 1
                btnStop.Enabled = False
                mnuExecuteStop.Enabled = False
                GD.loadedFile = fd.FileName
                lblLoadedFileName.Text = fd.FileName
                btnProcess.Enabled = True
                mnuExecuteProcess.Enabled = True
                lblStatus.Text = "File loaded, waiting to be processed..."
                btnSave.Enabled = False
                mnuFileSave.Enabled = False
                lblSavedFileName.Text = "* No file saved *"
                UpdateProgressBar(0)
                result = 0
            Else
                result = 1
            End If

        Else
            result = 1
        End If

        Return result

    End Function

    ''' <summary>
    ''' Returns 0 with GD.savedFile set, or 1 when cancelled or refused. The suggested name is the
    ''' loaded file's name plus "_OGU".
    ''' </summary>
    Public Function saveFile()
        '//Saves a file in OGU after the OGU button is pressed.

        Dim fd As New System.Windows.Forms.SaveFileDialog

        'set filter and directory
        fd.Filter = GD.dialogFilter


        'returns 0 for success, -1 if not able to run, and 1 to stop...
        Dim result As Integer = -1  '-1 by default

        'set the filename to the loaded file if one is loaded
        If GD.loadedFile <> String.Empty Then
            fd.FileName = get_filename(GD.loadedFile) & "_OGU"
        End If

        'open dialog and get result
        If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then

            'Return fail if it's the same filename as the original imported file
            If get_filename(fd.FileName) = get_filename(GD.loadedFile) Then

                System.Windows.Forms.MessageBox.Show("Please use a filename different than the current loaded file...")
                Return 1

            End If

            'set global variables and text boxes
            If fd.FileName <> "" Then

                GD.savedFile = fd.FileName
                result = 0
            Else

                GD.savedFile = String.Empty
                result = 1

            End If

        Else
            GD.savedFile = String.Empty
            result = 1
        End If

        Return result

    End Function

    Public Sub SetBatchProcessingMode()
        GD.batchProcessing = True
    End Sub

    Public Sub SetSingularProcessingMode()
        GD.batchProcessing = False
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        loadFile()
    End Sub

    Private Sub mnuFileLoad_Click(sender As System.Object, e As System.EventArgs) Handles mnuFileLoad.Click
        loadFile()
    End Sub

    ''' <summary>
    ''' Process is disabled before processFile starts, because HandleMessages lets clicks through
    ''' during the run and a second click would start a nested run.
    ''' </summary>
    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click

        'disable process button to avoid a possible user induced thread error
        btnProcess.Enabled = False
        mnuExecuteProcess.Enabled = False

        'Now process within threads
        If GD.loadedFile <> String.Empty Then
            processFile()
        End If

    End Sub

    Private Sub mnuExecuteProcess_Click(sender As System.Object, e As System.EventArgs) Handles mnuExecuteProcess.Click

        'disable process button to avoid a possible user induced thread error
        btnProcess.Enabled = False
        mnuExecuteProcess.Enabled = False

        'Now process within threads
        If GD.loadedFile <> String.Empty Then
            processFile()
        End If

    End Sub

    ''' <summary>
    ''' Lets Stop clicks and repaints run in the middle of a long loop on the UI thread. Other click
    ''' handlers can run inside this call too.
    ''' </summary>
    Public Sub HandleMessages()

        'handle any messages that may block the main thread while in processing
        'added because 50,000+ line files caused the prog to crash sometimes
        Try
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Maps the line count to 0 to 1000, the bar's Maximum. Example: 250 of 2,000 lines gives 125.
    ''' With totalLines at 0 the quotient is NaN or infinite, the test below fails, and the bar is
    ''' left as it was.
    ''' </summary>
    Public Sub UpdateProgressBar(ByVal currentLine As Integer)
        'determines percentage of process then updates progress bar

        Dim percent As Double = currentLine / GD.totalLines    'set to Double in order to get decimal value for percentage
        Dim value As Double = percent * pbProgress.Maximum

        If value <= pbProgress.Maximum Then
            pbProgress.Value = CInt(value)
        End If

    End Sub

    Public Sub clearContents()
        'resets all data and resets the form for a new process
        If Not OGU_Demo Then
            mnuOptionsAutoSaveEnabled.Enabled = True
        End If

        ' stopProcess must be back at 0 before the next run, or every loop would exit at its first
        ' check. fileHeader and fileBody are Nothing until a run completes, hence the containsData
        ' guard below.
        GD.stopProcess = 0

        'clear contents if file contains data
        If GD.containsData Then
            'clear out data
            GD.fileHeader.Clear()
            GD.fileBody.Clear()
            GD.containsData = False
        End If

        'set progress bar to zero
        UpdateProgressBar(0)


    End Sub

#End Region

    ''' <summary>
    ''' saveEnabled is forced on so writeToFile writes even with auto save off. It is then set back
    ''' to the auto save setting.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'this button was configured to change the ability of autosaving
        GD.saveEnabled = True

        If Not OGU_Demo Then
            'if the user clicks 'No file saved, the process shouldn't be thrown off
            If saveFile() = 0 Then
                writeToFile(GD.fileHeader, GD.fileBody)
            End If

        Else
            System.Windows.Forms.MessageBox.Show("Cannot Save In Demo Mode")
        End If

        GD.saveEnabled = GD.autoSave

    End Sub

    ''' <summary>
    ''' Does the same as the Save As button.
    ''' </summary>
    Private Sub mnuFileSave_Click(sender As System.Object, e As System.EventArgs) Handles mnuFileSave.Click
        'this button was configured to change the ability of autosaving
        GD.saveEnabled = True

        'if the user clicks 'No file saved, the process shouldn't be thrown off
        If Not OGU_Demo Then
            If saveFile() = 0 Then
                writeToFile(GD.fileHeader, GD.fileBody)
            End If
        Else
            Windows.Forms.MessageBox.Show("Cannot Save In Demo Mode")
        End If

        GD.saveEnabled = GD.autoSave

    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click

        'stop process when clicked
        Dim result = System.Windows.Forms.MessageBox.Show("Are you sure you want to stop the process?", "Stop OGU", System.Windows.Forms.MessageBoxButtons.OKCancel)
        If result = System.Windows.Forms.DialogResult.OK Then
            'END button
            GD.stopProcess = 1
            btnProcess.Enabled = True
            mnuExecuteProcess.Enabled = True
            btnStop.Enabled = False
            mnuExecuteStop.Enabled = False
            lblStatus.Text = "Stopped processing..."
        End If

    End Sub

    Private Sub mnuExecuteStop_Click(sender As System.Object, e As System.EventArgs) Handles mnuExecuteStop.Click

        'stop process when clicked
        Dim result = System.Windows.Forms.MessageBox.Show("Are you sure you want to stop the process?", "Stop OGU", System.Windows.Forms.MessageBoxButtons.OKCancel)
        If result = System.Windows.Forms.DialogResult.OK Then
            'END button
            GD.stopProcess = 1
            btnProcess.Enabled = True
            mnuExecuteProcess.Enabled = True
            btnStop.Enabled = False
            mnuExecuteStop.Enabled = False
            lblStatus.Text = "Stopped processing..."
        End If

    End Sub

    ''' <summary>
    ''' exitButton is set before Me.Close() so FormClosing does not ask a second time. Setting
    ''' stopProcess makes a run still in progress stop at its next check.
    ''' </summary>
    Public Sub exitOGU()

        'show prompt if QUIT button is clicked
        Dim result As Boolean = (System.Windows.Forms.MessageBox.Show("Are you sure you want to exit?", "Exiting OGU", System.Windows.Forms.MessageBoxButtons.OKCancel) = System.Windows.Forms.DialogResult.OK)
        If result Then

            'fires form.closing event and tests whether it should close the form
            'or not based on value of exitbutton.
            GD.exitButton = True

            'this does not matter if it is clicked again, it just stops the processing...
            GD.stopProcess = 1

            'Save Settings
            If Not OGU_Demo Then
                saveOGUSettings()
            End If

            'Close Form
            ' - me.Close() fires the closing event...just easier to see than putting
            ' - the same function within the closing event...
            Me.Close()


        End If

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        'exit button functionality is tied into form.closing event
        exitOGU()
    End Sub

    Private Sub mnuFileExit_Click(sender As System.Object, e As System.EventArgs) Handles mnuFileExit.Click
        'exit button functionality is tied into form.closing event
        exitOGU()
    End Sub

    ''' <summary>
    ''' Runs for the window's close box and through exitOGU. Cancel sets stopProcess back to 0, so a
    ''' run in progress carries on.
    ''' </summary>
    Private Sub Form_FormClosing(sender As Object, e As Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'x button is clicked...
        If Not GD.exitButton Then

            e.Cancel = (System.Windows.Forms.MessageBox.Show("Are you sure you want to exit?", "Exiting OGU", System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Cancel)

            'if cancel was clicked
            If e.Cancel Then
                GD.stopProcess = 0
            Else

                'Save Settings
                If Not OGU_Demo Then
                    saveOGUSettings()
                End If

                'stop processing
                GD.stopProcess = 1

            End If

        End If

    End Sub

    Private Sub AboutToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles mnuHelpAbout.Click
        abtOGU.Show()
    End Sub

    Private Sub OGUHelpToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles mnuHelpOGUHelp.Click
        HelpBox1.Show()
    End Sub

    ''' <summary>
    ''' Keeps the menu check, autoSave and saveEnabled in step. saveEnabled is the flag writeToFile
    ''' reads.
    ''' </summary>
    Private Sub AutoSaveEnabledToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles mnuOptionsAutoSaveEnabled.Click
        'This method forces the user to use 'save' in order to save the processed file or allow the program to automatically save it.'
        If mnuOptionsAutoSaveEnabled.Checked = True Then
            mnuOptionsAutoSaveEnabled.Checked = False
            GD.autoSave = False
            GD.saveEnabled = False
        Else
            mnuOptionsAutoSaveEnabled.Checked = True
            GD.autoSave = True
            GD.saveEnabled = True
        End If

    End Sub

    Private Sub ViewFileStructureToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles mnuViewPreviewFileStructure.Click
        ViewFiles.showFilesContents()
        ViewFiles.Show()
    End Sub

    ''' <summary>
    ''' Returns the name without folder or extension, using the last slash and the last period.
    ''' Example: "C:\m\a.obj" gives "a". A period only in a folder name counts as no extension, so
    ''' "C:\v.1\a" gives "a".
    ''' </summary>
    Private Function get_filename(ByVal file As String) As String
        Dim cArray As Char() = file.ToCharArray()
        Dim SlashIndex As Integer = 0
        Dim PeriodIndex As Integer = 0
        Dim Filename As String = ""

        'Iterate Through Path String Characters
        For i As Integer = 0 To cArray.Length - 1
            'If a slash is found in string record the position index in SlashIndex
            If cArray(i) = "/" Or cArray(i) = "\" Then SlashIndex = i
        Next

        'Iterate Forward Through FileName Characters
        For i As Integer = 0 To cArray.Length - 1
            'If a period is found in string record the position index in PeriodIndex
            If cArray(i) = "." Then PeriodIndex = i
        Next

        'No extension after the last slash, so keep the whole name
        If PeriodIndex <= SlashIndex Then PeriodIndex = cArray.Length

        'Return File (Excluding Path and File Extension)
        Filename = file.Substring(SlashIndex + 1, (PeriodIndex - SlashIndex) - 1)
        Return Filename
    End Function

#Region "User Preferences"

    '	****************** SAVE USER PREFERENCES *******************
    'Save User Preferences to OGU.ini
    Private Sub saveOGUSettings()

        'create file and its text
        Dim file As System.IO.StreamWriter
        ' OGU.ini is a relative path, so it is written to whatever the current directory is at the
        ' moment of the call.
        file = System.IO.File.CreateText("OGU.ini") 'there should be no time that we want to delete the file after closing out
        writeOGUSettings(file)
        file.Close()

    End Sub

    'Write User Preferences
    Private Sub writeOGUSettings(ByRef file As System.IO.StreamWriter)

        'autosave
        file.Write("AutoSave=")
        ' Writes "AutoSave=True" or "AutoSave=False", the only key readOGUSettings knows.
        If GD.autoSave Then
            file.WriteLine("True")
        Else
            file.WriteLine("False")
        End If

    End Sub

    '	***************** READ USER PREFERENCES ******************
    'Read User Preferences from OGU.ini
    Private Sub readOGUSettings(ByRef file As System.IO.StreamReader)

        'declare variables
        Dim line As String = String.Empty
        ' Any value other than exactly "False" turns auto save on. Lines without "=" and other
        ' keys are ignored, since myKey is cleared after every line.
        Dim myKey As String = String.Empty
        Dim myValue As String = String.Empty
        Dim indx As Integer = 0

        'loop until EOF is reached.
        Do While file.Peek <> -1

            'read in first line
            line = file.ReadLine

            'find index of the equals sign
            indx = line.IndexOf("=")

            'If an index is found...
            If indx >= 0 Then
                'begin to read out everything before the equals sign = key
                myKey = line.Substring(0, indx)
            End If

            'determine which key we have
            If myKey = "AutoSave" Then

                'read in the value after the equals sign
                If (indx + 1) <= (line.Length - 1) Then
                    myValue = line.Substring(indx + 1, (line.Length - (indx + 1)))
                End If

                'if the value is false....turn autosave off
                If myValue = "False" Then

                    ' Also updates the menu check so it matches the loaded setting.
                    mnuOptionsAutoSaveEnabled.Checked = False

                    'set variable
                    GD.autoSave = False
                    GD.saveEnabled = False
                Else

                    mnuOptionsAutoSaveEnabled.Checked = True

                    'set variable
                    GD.autoSave = True
                    GD.saveEnabled = True
                End If

            End If

            'reset key string which is actually a temp placeholder
            myKey = String.Empty

        Loop

    End Sub


#End Region

End Class
