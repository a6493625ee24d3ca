' Turns a set of text files into a tabbed grid of radio-button choices, then writes the chosen
' options out as a PowerShell script or as a selection file that can be loaded again. At load, the
' data and tooltip files are read and cut at fixed section markers into eleven per-section
' strings. For each section, the strings are split into lists, panels are built on one tab page,
' and tooltips are attached to the new buttons. Loading a selection file fills a second set of
' per-section strings, which SetSelect turns into checked buttons after every button is cleared.
' The output functions then walk the same button lists to build text for saving or for running in
' an elevated PowerShell.
Imports System.IO

Public Class MainForm

    'Radiobutton's Dictionaries as Lists
    'ReadEditForm related codes
    Dim editButtons As New List(Of Button)
    ''' <summary>
    ''' ReadFunctionScript sets this public field to "function " plus the clicked edit button's
    ''' text, just before it opens ReadEditForm as a modal dialog.
    ''' </summary>
    Public functionNameReadEdit As String = ""
    'static string (Make Constants) 
    Public Const vbDoubleQuote As String = """" 'Chr(34) VBA. You can also use Char.ConvertFromUtf32(34)
    'Multiform related codes
    Dim NumberOfFiles As Integer = 3
    ''' <summary>
    ''' These are relative paths, so they resolve against the process's current directory.
    ''' CheckFiles counts how many of these three exist and compares the count with NumberOfFiles
    ''' (3).
    ''' </summary>
    Dim DataFileName As String = ".\data.txt"
    Dim DefaultFileName As String = ".\default.txt"
    Dim ToolTipFileName As String = ".\tooltip.txt"
    ''' <summary>
    ''' Once a save has chosen a path, later Save clicks write straight to it without a dialog. The
    ''' script path and the selection-file path are remembered separately.
    ''' </summary>
    Dim fileNameHolder As String = String.Empty
    Dim fileNameHolderRb As String = String.Empty
    ''' <summary>
    ''' OutputAllRadiobuttons writes each begindata entry on its own line after the fixed header.
    ''' The enddata entries are written last, separated by line breaks, with no break after the
    ''' final one.
    ''' </summary>
    Dim begindata As New List(Of String) From {"Check", "CreateRestorePoint"}
    Dim enddata As New List(Of String) From {"Refresh", "Errors"}

    ''' <summary>
    ''' Section markers. Each reader takes a section's text from the end of its marker to the start
    ''' of the next marker in this order, and "&lt;#end#&gt;" closes the last section. Files must
    ''' therefore list the markers in exactly this sequence, and only the first occurrence of each
    ''' marker is used. OutputRbToSave writes the markers in the same order.
    ''' </summary>
    Dim privacytelfindstring As String = "<#privacy&telemetry#>"
    Dim uiperfindstring As String = "<#ui&personal#>"
    Dim onedrivefindstring As String = "<#onedrive#>"
    Dim systemfindstring As String = "<#system#>"
    Dim startfindstring As String = "<#start#>"
    Dim uwpfindstring As String = "<#uwp#>"
    Dim gamingfindstring As String = "<#gaming#>"
    Dim schedfindstring As String = "<#scheduled#>"
    Dim defsecfindstring As String = "<#defender&security#>"
    Dim contextfindstring As String = "<#context#>"
    Dim otherfindstring As String = "<#other#>"

    ''' <summary>
    ''' Per-section option text cut from the data file by OpenDataFile: comma-separated option
    ''' texts, later split by the *open functions.
    ''' </summary>
    Dim privacytelfirststring As String = ""
    Dim uiperfirststring As String = ""
    Dim onedrivefirststring As String = ""
    Dim systemfirststring As String = ""
    Dim startfirststring As String = ""
    Dim uwpfirststring As String = ""
    Dim gamingfirststring As String = ""
    Dim schedfirststring As String = ""
    Dim defsecfirststring As String = ""
    Dim contextfirststring As String = ""
    Dim otherfirststring As String = ""

    ''' <summary>
    ''' Per-section selection text cut from a defaults or opened selection file: comma-separated
    ''' option texts to check, consumed by the *set functions through SplitComment.
    ''' </summary>
    Dim privacytelsecondstring As String = ""
    Dim uipersecondstring As String = ""
    Dim onedrivesecondstring As String = ""
    Dim systemsecondstring As String = ""
    Dim startsecondstring As String = ""
    Dim uwpsecondstring As String = ""
    Dim gamingsecondstring As String = ""
    Dim schedsecondstring As String = ""
    Dim defsecsecondstring As String = ""
    Dim contextsecondstring As String = ""
    Dim othersecondstring As String = ""

    ''' <summary>
    ''' Per-section tooltip text cut from the tooltip file: semicolon-separated items read as name,
    ''' tip, name, tip, and consumed by the *toolopen functions.
    ''' </summary>
    Dim privacytelthirdstring As String = ""
    Dim uiperthirdstring As String = ""
    Dim onedrivethirdstring As String = ""
    Dim systemthirdstring As String = ""
    Dim startthirdstring As String = ""
    Dim uwpthirdstring As String = ""
    Dim gamingthirdstring As String = ""
    Dim schedthirdstring As String = ""
    Dim defsecthirdstring As String = ""
    Dim contextthirdstring As String = ""
    Dim otherthirdstring As String = ""

    'Privacy & Telemetry
    Dim privacyteldata As New List(Of String)
    ''' <summary>
    ''' Every section has the same five members. data holds all option texts in file order.
    ''' datachecked holds the texts to check. Radiobuttons holds the controls built for the tab, in
    ''' the order option, option, None for each panel. tooldata holds the raw semicolon items, and
    ''' tooldict maps option text to tooltip.
    ''' </summary>
    Dim privacyteldatachecked As New List(Of String)
    Dim privacytelRadiobuttons = New List(Of RadioButton)
    Dim privacyteltooldict As New Dictionary(Of String, String)
    Dim privacyteltooldata As New List(Of String)

    'UI & Personal
    Dim uiperdata As New List(Of String)
    Dim uiperdatachecked As New List(Of String)
    Dim uiperRadiobuttons = New List(Of RadioButton)
    Dim uipertooldict As New Dictionary(Of String, String)
    Dim uipertooldata As New List(Of String)

    'OneDrive
    Dim onedrivedata As New List(Of String)
    Dim onedrivedatachecked As New List(Of String)
    Dim onedriveRadiobuttons = New List(Of RadioButton)
    Dim onedrivetooldict As New Dictionary(Of String, String)
    Dim onedrivetooldata As New List(Of String)

    'System
    Dim systemdata As New List(Of String)
    Dim systemdatachecked As New List(Of String)
    Dim systemRadiobuttons = New List(Of RadioButton)
    Dim systemtooldict As New Dictionary(Of String, String)
    Dim systemtooldata As New List(Of String)

    'Start
    Dim startdata As New List(Of String)
    Dim startdatachecked As New List(Of String)
    Dim startRadiobuttons = New List(Of RadioButton)
    Dim starttooldict As New Dictionary(Of String, String)
    Dim starttooldata As New List(Of String)

    'UWP
    Dim uwpdata As New List(Of String)
    Dim uwpdatachecked As New List(Of String)
    Dim uwpRadiobuttons = New List(Of RadioButton)
    Dim uwptooldict As New Dictionary(Of String, String)
    Dim uwptooldata As New List(Of String)

    'Gaming
    Dim gamingdata As New List(Of String)
    Dim gamingdatachecked As New List(Of String)
    Dim gamingRadiobuttons = New List(Of RadioButton)
    Dim gamingtooldict As New Dictionary(Of String, String)
    Dim gamingtooldata As New List(Of String)

    'Scheduled
    Dim scheddata As New List(Of String)
    Dim scheddatachecked As New List(Of String)
    Dim schedRadiobuttons = New List(Of RadioButton)
    Dim schedtooldict As New Dictionary(Of String, String)
    Dim schedtooldata As New List(Of String)

    'Defender & Security
    Dim defsecdata As New List(Of String)
    Dim defsecdatachecked As New List(Of String)
    Dim defsecRadiobuttons = New List(Of RadioButton)
    Dim defsectooldict As New Dictionary(Of String, String)
    Dim defsectooldata As New List(Of String)

    'Context
    Dim contextdata As New List(Of String)
    Dim contextdatachecked As New List(Of String)
    Dim contextRadiobuttons = New List(Of RadioButton)
    Dim contexttooldict As New Dictionary(Of String, String)
    Dim contexttooldata As New List(Of String)

    'Other
    Dim otherdata As New List(Of String)
    Dim otherdatachecked As New List(Of String)
    Dim otherRadiobuttons = New List(Of RadioButton)
    Dim othertooldict As New Dictionary(Of String, String)
    Dim othertooldata As New List(Of String)

    'functions to get indexes of the finding texts
    Public Function substractreturn(ByVal stringholder As String, ByVal findstring As String)
        ' Returns the index just past the first occurrence of findstring. For
        ' "<#start#>A,B<#uwp#>", the marker sits at 0 with length 9, so the result is 9, where the
        ' section's content begins.
        Return stringholder.IndexOf(findstring) + findstring.Length
    End Function

    ''' <summary>
    ''' Cuts the text between the first marker and the second one, using substractret (the content
    ''' start from substractreturn) to turn the second marker's index into a length. In
    ''' "&lt;#start#&gt;A,B&lt;#uwp#&gt;", the start is 9 and "&lt;#uwp#&gt;" is at 12, so
    ''' Substring(9, 12 - 9) gives "A,B". The first marker must come before the second for the
    ''' length to be right.
    ''' </summary>
    Public Function firststringreturn(ByVal stringholder As String, ByVal firstfindstring As String,
                                      ByVal secondfindstring As String, ByVal substractret As Integer)
        Return stringholder.Substring(stringholder.IndexOf(firstfindstring) + firstfindstring.Length,
                                      stringholder.IndexOf(secondfindstring) - substractret)
    End Function

    'function to open data file
    Function OpenDataFile()
        ' Reads the whole data file at once and closes the reader before parsing. The result lands
        ' only in the per-section "first" strings, which privacytelopen and the other *open
        ' functions split later.
        If CheckFileExists(DataFileName) Then
            ' Open the file to read from.
            Dim sr As StreamReader = New StreamReader(DataFileName)
            Dim stringholder As String = sr.ReadToEnd()
            sr.Close()
            'Bulding data string
            stringholder = stringholder.Replace(vbCrLf, "")
            ' Removing CR LF pairs joins lines with nothing in between, so an option at the end of
            ' one line and the next line's option stay apart only if a comma separates them. A
            ' lone line feed without CR is not removed. Tabs go here and every quote mark on the
            ' next line.
            stringholder = stringholder.Replace(vbTab, "")
            stringholder = stringholder.Replace(vbDoubleQuote, "")

            ' Each section is cut from its own marker to the marker of the following section, so
            ' the calls below mirror the marker order declared on the fields.
            Dim substractreturnprivacytel As Integer = substractreturn(stringholder, privacytelfindstring)
            privacytelfirststring = firststringreturn(stringholder, privacytelfindstring, uiperfindstring, substractreturnprivacytel)

            Dim substractreturnuiper As Integer = substractreturn(stringholder, uiperfindstring)
            uiperfirststring = firststringreturn(stringholder, uiperfindstring, onedrivefindstring, substractreturnuiper)

            Dim substractreturnonedrive As Integer = substractreturn(stringholder, onedrivefindstring)
            onedrivefirststring = firststringreturn(stringholder, onedrivefindstring, systemfindstring, substractreturnonedrive)

            Dim substractreturnsystem As Integer = substractreturn(stringholder, systemfindstring)
            systemfirststring = firststringreturn(stringholder, systemfindstring, startfindstring, substractreturnsystem)

            Dim substractreturnstart As Integer = substractreturn(stringholder, startfindstring)
            startfirststring = firststringreturn(stringholder, startfindstring, uwpfindstring, substractreturnstart)

            Dim substractreturnuwp As Integer = substractreturn(stringholder, uwpfindstring)
            uwpfirststring = firststringreturn(stringholder, uwpfindstring, gamingfindstring, substractreturnuwp)

            Dim substractreturngaming As Integer = substractreturn(stringholder, gamingfindstring)
            gamingfirststring = firststringreturn(stringholder, gamingfindstring, schedfindstring, substractreturngaming)

            Dim substractreturnsched As Integer = substractreturn(stringholder, schedfindstring)
            schedfirststring = firststringreturn(stringholder, schedfindstring, defsecfindstring, substractreturnsched)

            Dim substractreturndefsec As Integer = substractreturn(stringholder, defsecfindstring)
            defsecfirststring = firststringreturn(stringholder, defsecfindstring, contextfindstring, substractreturndefsec)

            Dim substractreturncontext As Integer = substractreturn(stringholder, contextfindstring)
            contextfirststring = firststringreturn(stringholder, contextfindstring, otherfindstring, substractreturncontext)

            Dim substractreturnother As Integer = substractreturn(stringholder, otherfindstring)
            ' The last section has no following section marker, so "<#end#>" must appear after the
            ' "other" marker.
            otherfirststring = firststringreturn(stringholder, otherfindstring, "<#end#>", substractreturnother)

        Else
            ' With the file missing, nothing is parsed, and the first strings keep their previous
            ' values (empty at load).
            MsgBox(DataFileName + " file does not exist!")
        End If
    End Function

    'function to open tooltip file
    Function OpenToolTipFile()
        ' Parsed like the data file, except that quote marks are kept, and the results go to the
        ' "third" strings used for tooltips.
        If CheckFileExists(ToolTipFileName) Then
            ' Open the file to read from.
            Dim sr As StreamReader = New StreamReader(ToolTipFileName)
            Dim stringholder As String = sr.ReadToEnd()
            sr.Close()
            'Bulding data string
            stringholder = stringholder.Replace(vbCrLf, "")
            ' Tooltip text keeps its quote marks and commas; items inside a section are separated
            ' by semicolons instead, which SplitSC expects.
            stringholder = stringholder.Replace(vbTab, "")

            Dim substractreturnprivacytel As Integer = substractreturn(stringholder, privacytelfindstring)
            privacytelthirdstring = firststringreturn(stringholder, privacytelfindstring, uiperfindstring, substractreturnprivacytel)

            Dim substractreturnuiper As Integer = substractreturn(stringholder, uiperfindstring)
            uiperthirdstring = firststringreturn(stringholder, uiperfindstring, onedrivefindstring, substractreturnuiper)

            Dim substractreturnonedrive As Integer = substractreturn(stringholder, onedrivefindstring)
            onedrivethirdstring = firststringreturn(stringholder, onedrivefindstring, systemfindstring, substractreturnonedrive)

            Dim substractreturnsystem As Integer = substractreturn(stringholder, systemfindstring)
            systemthirdstring = firststringreturn(stringholder, systemfindstring, startfindstring, substractreturnsystem)

            Dim substractreturnstart As Integer = substractreturn(stringholder, startfindstring)
            startthirdstring = firststringreturn(stringholder, startfindstring, uwpfindstring, substractreturnstart)

            Dim substractreturnuwp As Integer = substractreturn(stringholder, uwpfindstring)
            uwpthirdstring = firststringreturn(stringholder, uwpfindstring, gamingfindstring, substractreturnuwp)

            Dim substractreturngaming As Integer = substractreturn(stringholder, gamingfindstring)
            gamingthirdstring = firststringreturn(stringholder, gamingfindstring, schedfindstring, substractreturngaming)

            Dim substractreturnsched As Integer = substractreturn(stringholder, schedfindstring)
            schedthirdstring = firststringreturn(stringholder, schedfindstring, defsecfindstring, substractreturnsched)

            Dim substractreturndefsec As Integer = substractreturn(stringholder, defsecfindstring)
            defsecthirdstring = firststringreturn(stringholder, defsecfindstring, contextfindstring, substractreturndefsec)

            Dim substractreturncontext As Integer = substractreturn(stringholder, contextfindstring)
            contextthirdstring = firststringreturn(stringholder, contextfindstring, otherfindstring, substractreturncontext)

            Dim substractreturnother As Integer = substractreturn(stringholder, otherfindstring)
            otherthirdstring = firststringreturn(stringholder, otherfindstring, "<#end#>", substractreturnother)

        Else
            MsgBox(ToolTipFileName + " file does not exist!")
        End If
    End Function

    'function to open a file which containing radiobutton settings
    Function OpenSelectFile(ByVal SelectFileName As String)
        ' Used for the defaults file. Unlike OpenSelectFileOpen, it does not first confirm that
        ' every marker is present, so the file must follow the full marker layout.
        If CheckFileExists(SelectFileName) Then
            ' Open the file to read from.
            Dim sr As StreamReader = New StreamReader(SelectFileName)
            Dim stringholder As String = sr.ReadToEnd()
            sr.Close()
            stringholder = stringholder.Replace(vbCrLf, "")
            stringholder = stringholder.Replace(vbTab, "")
            ' Quote marks are removed so the option texts match the data file's texts, which were
            ' stripped the same way.
            stringholder = stringholder.Replace(vbDoubleQuote, "")

            Dim substractreturnprivacytel As Integer = substractreturn(stringholder, privacytelfindstring)
            privacytelsecondstring = firststringreturn(stringholder, privacytelfindstring, uiperfindstring, substractreturnprivacytel)

            Dim substractreturnuiper As Integer = substractreturn(stringholder, uiperfindstring)
            uipersecondstring = firststringreturn(stringholder, uiperfindstring, onedrivefindstring, substractreturnuiper)

            Dim substractreturnonedrive As Integer = substractreturn(stringholder, onedrivefindstring)
            onedrivesecondstring = firststringreturn(stringholder, onedrivefindstring, systemfindstring, substractreturnonedrive)

            Dim substractreturnsystem As Integer = substractreturn(stringholder, systemfindstring)
            systemsecondstring = firststringreturn(stringholder, systemfindstring, startfindstring, substractreturnsystem)

            Dim substractreturnstart As Integer = substractreturn(stringholder, startfindstring)
            startsecondstring = firststringreturn(stringholder, startfindstring, uwpfindstring, substractreturnstart)

            Dim substractreturnuwp As Integer = substractreturn(stringholder, uwpfindstring)
            uwpsecondstring = firststringreturn(stringholder, uwpfindstring, gamingfindstring, substractreturnuwp)

            Dim substractreturngaming As Integer = substractreturn(stringholder, gamingfindstring)
            gamingsecondstring = firststringreturn(stringholder, gamingfindstring, schedfindstring, substractreturngaming)

            Dim substractreturnsched As Integer = substractreturn(stringholder, schedfindstring)
            schedsecondstring = firststringreturn(stringholder, schedfindstring, defsecfindstring, substractreturnsched)

            Dim substractreturndefsec As Integer = substractreturn(stringholder, defsecfindstring)
            defsecsecondstring = firststringreturn(stringholder, defsecfindstring, contextfindstring, substractreturndefsec)

            Dim substractreturncontext As Integer = substractreturn(stringholder, contextfindstring)
            contextsecondstring = firststringreturn(stringholder, contextfindstring, otherfindstring, substractreturncontext)

            Dim substractreturnother As Integer = substractreturn(stringholder, otherfindstring)
            othersecondstring = firststringreturn(stringholder, otherfindstring, "<#end#>", substractreturnother)

        Else
            ' On a missing file, the second strings keep their previous values, so the following
            ' SetSelect reapplies the earlier selection.
            MsgBox(SelectFileName + " file does not exist!")
        End If
    End Function

    'function to open a file which containing radiobutton settings but contains open/close radiobuttons too
    Function OpenSelectFileOpen(ByVal SelectFileName As String)
        ' Reads a user-chosen selection file into the "second" strings, but only after confirming
        ' that all twelve markers are present. An incompatible file leaves the current second
        ' strings untouched.
        If CheckFileExists(SelectFileName) Then
            ' Open the file to read from.
            Dim sr As StreamReader = New StreamReader(SelectFileName)
            Dim stringholder As String = sr.ReadToEnd()
            sr.Close()
            stringholder = stringholder.Replace(vbCrLf, "")
            stringholder = stringholder.Replace(vbTab, "")
            stringholder = stringholder.Replace(vbDoubleQuote, "")

            Dim markersfound As Integer = 0
            ' Twelve markers: the eleven section markers plus "<#end#>". The checks below count
            ' presence only, not order or repeats.
            Dim markersrequired As Integer = 12

            If stringholder.IndexOf(privacytelfindstring) <> -1 Then markersfound = markersfound + 1
            If stringholder.IndexOf(uiperfindstring) <> -1 Then markersfound = markersfound + 1
            If stringholder.IndexOf(onedrivefindstring) <> -1 Then markersfound = markersfound + 1
            If stringholder.IndexOf(systemfindstring) <> -1 Then markersfound = markersfound + 1
            If stringholder.IndexOf(startfindstring) <> -1 Then markersfound = markersfound + 1
            If stringholder.IndexOf(uwpfindstring) <> -1 Then markersfound = markersfound + 1
            If stringholder.IndexOf(gamingfindstring) <> -1 Then markersfound = markersfound + 1
            If stringholder.IndexOf(schedfindstring) <> -1 Then markersfound = markersfound + 1
            If stringholder.IndexOf(defsecfindstring) <> -1 Then markersfound = markersfound + 1
            If stringholder.IndexOf(contextfindstring) <> -1 Then markersfound = markersfound + 1
            If stringholder.IndexOf(otherfindstring) <> -1 Then markersfound = markersfound + 1
            If stringholder.IndexOf("<#end#>") <> -1 Then markersfound = markersfound + 1

            ' Only when every marker was found are the sections parsed and the status line
            ' updated. Otherwise a message is shown and no per-section string changes.
            If markersfound = markersrequired Then

                Dim substractreturnprivacytel As Integer = substractreturn(stringholder, privacytelfindstring)
                privacytelsecondstring = firststringreturn(stringholder, privacytelfindstring, uiperfindstring, substractreturnprivacytel)

                Dim substractreturnuiper As Integer = substractreturn(stringholder, uiperfindstring)
                uipersecondstring = firststringreturn(stringholder, uiperfindstring, onedrivefindstring, substractreturnuiper)

                Dim substractreturnonedrive As Integer = substractreturn(stringholder, onedrivefindstring)
                onedrivesecondstring = firststringreturn(stringholder, onedrivefindstring, systemfindstring, substractreturnonedrive)

                Dim substractreturnsystem As Integer = substractreturn(stringholder, systemfindstring)
                systemsecondstring = firststringreturn(stringholder, systemfindstring, startfindstring, substractreturnsystem)

                Dim substractreturnstart As Integer = substractreturn(stringholder, startfindstring)
                startsecondstring = firststringreturn(stringholder, startfindstring, uwpfindstring, substractreturnstart)

                Dim substractreturnuwp As Integer = substractreturn(stringholder, uwpfindstring)
                uwpsecondstring = firststringreturn(stringholder, uwpfindstring, gamingfindstring, substractreturnuwp)

                Dim substractreturngaming As Integer = substractreturn(stringholder, gamingfindstring)
                gamingsecondstring = firststringreturn(stringholder, gamingfindstring, schedfindstring, substractreturngaming)

                Dim substractreturnsched As Integer = substractreturn(stringholder, schedfindstring)
                schedsecondstring = firststringreturn(stringholder, schedfindstring, defsecfindstring, substractreturnsched)

                Dim substractreturndefsec As Integer = substractreturn(stringholder, defsecfindstring)
                defsecsecondstring = firststringreturn(stringholder, defsecfindstring, contextfindstring, substractreturndefsec)

                Dim substractreturncontext As Integer = substractreturn(stringholder, contextfindstring)
                contextsecondstring = firststringreturn(stringholder, contextfindstring, otherfindstring, substractreturncontext)

                Dim substractreturnother As Integer = substractreturn(stringholder, otherfindstring)
                othersecondstring = firststringreturn(stringholder, otherfindstring, "<#end#>", substractreturnother)

                tssl.Text = SelectFileName + " loaded"
            Else
                MsgBox(SelectFileName + " radiobutton file is not compatible!")
            End If
        Else
            MsgBox(SelectFileName + " file does not exist!")
        End If
    End Function

    'function generating lists or dictionaries out of strings 
    Function Split(ByVal section As String)
        ' Keeps empty pieces. "A,B," gives "A", "B" and "", and an empty section gives a single ""
        ' entry. PanelsRadioButtons counts only the non-empty ones for its panel count.
        Dim entries As New List(Of String)
        Dim words As String() = section.Split(New Char() {","c})
        Dim word As String
        For Each word In words
            entries.Add(word)
        Next
        Return entries
    End Function

    ''' <summary>
    ''' Like Split, but drops pieces of length 0 or 1 and pieces that start with "#". "A,#B,,C"
    ''' gives "A" and "C", so an entry in a selection file can be disabled by prefixing it with "#".
    ''' </summary>
    Function SplitComment(ByVal section As String)
        Dim entries As New List(Of String)
        Dim words As String() = section.Split(New Char() {","c})
        Dim word As String
        For Each word In words
            If Len(word) > 1 Then
                If word(0) <> "#" Then
                    entries.Add(word)
                End If
            End If
        Next
        Return entries
    End Function

    ''' <summary>
    ''' Splits on semicolons and keeps empty pieces. A trailing semicolon therefore adds a final ""
    ''' item.
    ''' </summary>
    Function SplitSC(ByVal section As String)
        Dim entries As New List(Of String)
        Dim words As String() = section.Split(New Char() {";"c})
        Dim word As String
        For Each word In words
            entries.Add(word)
        Next
        Return entries
    End Function

    ''' <summary>
    ''' Pairs consecutive items as key and value: "A", "tip a", "B", "tip b" gives A→"tip a" and
    ''' B→"tip b". The loop stops at Count - 2, so an unpaired last item is ignored; with 5 items, i
    ''' runs 0 and 2, and item 4 is dropped. Dictionary.Add throws on a repeated key, so each option
    ''' name may appear once per section.
    ''' </summary>
    Function listtodictionary(ByRef lst As List(Of String))
        Dim d As New Dictionary(Of String, String)
        For i = 0 To (lst.Count - 2) Step 2
            d.Add(lst(i), lst(i + 1))
        Next
        Return d
    End Function

    'function to add ToolTips to radiobuttons
    Function AddToolTip(ByRef Radiobuttons As List(Of RadioButton), ByVal dct As Dictionary(Of String, String))
        ' Matches on the button's exact Text, so a tooltip key must equal the option text as read
        ' from the data file. The tip is shown as "Text: tip", and buttons with no entry, None
        ' among them, get no tooltip.
        For Each rd In Radiobuttons
            If dct.ContainsKey(rd.Text) Then
                ToolTip1.SetToolTip(rd, rd.Text + ": " + dct(rd.Text))
            End If
        Next
    End Function

    'functions to fill datastring with lists for every tabpage after BUILDING program
    Function privacytelopen()
        ' Each section has three helpers. open splits the data text into option texts, set splits
        ' the selection text and checks the matching buttons, and toolopen builds the tooltip map
        ' and attaches it. open must run before the panels are built, and set and toolopen only
        ' act on buttons that already exist.
        privacyteldata = Split(privacytelfirststring)
    End Function
    Function privacytelset()
        ' CheckRadiobuttons only sets buttons to checked; clearing earlier choices is left to
        ' ClearAllRadiobuttons, which callers run first.
        privacyteldatachecked = SplitComment(privacytelsecondstring)
        CheckRadiobuttons(privacytelRadiobuttons, privacyteldatachecked)
    End Function
    Function privacyteltoolopen()
        privacyteltooldata = SplitSC(privacytelthirdstring)
        privacyteltooldict = listtodictionary(privacyteltooldata)
        AddToolTip(privacytelRadiobuttons, privacyteltooldict)
    End Function

    Function uiperopen()
        uiperdata = Split(uiperfirststring)
    End Function
    Function uiperset()
        uiperdatachecked = SplitComment(uipersecondstring)
        CheckRadiobuttons(uiperRadiobuttons, uiperdatachecked)
    End Function
    Function uipertoolopen()
        uipertooldata = SplitSC(uiperthirdstring)
        uipertooldict = listtodictionary(uipertooldata)
        AddToolTip(uiperRadiobuttons, uipertooldict)
    End Function

    Function onedriveopen()
        onedrivedata = Split(onedrivefirststring)
    End Function
    Function onedriveset()
        onedrivedatachecked = SplitComment(onedrivesecondstring)
        CheckRadiobuttons(onedriveRadiobuttons, onedrivedatachecked)
    End Function
    Function onedrivetoolopen()
        onedrivetooldata = SplitSC(onedrivethirdstring)
        onedrivetooldict = listtodictionary(onedrivetooldata)
        AddToolTip(onedriveRadiobuttons, onedrivetooldict)
    End Function

    Function systemopen()
        systemdata = Split(systemfirststring)
    End Function
    Function systemset()
        systemdatachecked = SplitComment(systemsecondstring)
        CheckRadiobuttons(systemRadiobuttons, systemdatachecked)
    End Function
    Function systemtoolopen()
        systemtooldata = SplitSC(systemthirdstring)
        systemtooldict = listtodictionary(systemtooldata)
        AddToolTip(systemRadiobuttons, systemtooldict)
    End Function

    Function startopen()
        startdata = Split(startfirststring)
    End Function
    Function startset()
        startdatachecked = SplitComment(startsecondstring)
        CheckRadiobuttons(startRadiobuttons, startdatachecked)
    End Function
    Function starttoolopen()
        starttooldata = SplitSC(startthirdstring)
        starttooldict = listtodictionary(starttooldata)
        AddToolTip(startRadiobuttons, starttooldict)
    End Function

    Function uwpopen()
        uwpdata = Split(uwpfirststring)
    End Function
    Function uwpset()
        uwpdatachecked = SplitComment(uwpsecondstring)
        CheckRadiobuttons(uwpRadiobuttons, uwpdatachecked)
    End Function
    Function uwptoolopen()
        uwptooldata = SplitSC(uwpthirdstring)
        uwptooldict = listtodictionary(uwptooldata)
        AddToolTip(uwpRadiobuttons, uwptooldict)
    End Function

    Function gamingopen()
        gamingdata = Split(gamingfirststring)
    End Function
    Function gamingset()
        gamingdatachecked = SplitComment(gamingsecondstring)
        CheckRadiobuttons(gamingRadiobuttons, gamingdatachecked)
    End Function
    Function gamingtoolopen()
        gamingtooldata = SplitSC(gamingthirdstring)
        gamingtooldict = listtodictionary(gamingtooldata)
        AddToolTip(gamingRadiobuttons, gamingtooldict)
    End Function

    Function schedopen()
        scheddata = Split(schedfirststring)
    End Function
    Function schedset()
        scheddatachecked = SplitComment(schedsecondstring)
        CheckRadiobuttons(schedRadiobuttons, scheddatachecked)
    End Function
    Function schedtoolopen()
        schedtooldata = SplitSC(schedthirdstring)
        schedtooldict = listtodictionary(schedtooldata)
        AddToolTip(schedRadiobuttons, schedtooldict)
    End Function

    Function defsecopen()
        defsecdata = Split(defsecfirststring)
    End Function
    Function defsecset()
        defsecdatachecked = SplitComment(defsecsecondstring)
        CheckRadiobuttons(defsecRadiobuttons, defsecdatachecked)
    End Function
    Function defsectoolopen()
        defsectooldata = SplitSC(defsecthirdstring)
        defsectooldict = listtodictionary(defsectooldata)
        AddToolTip(defsecRadiobuttons, defsectooldict)
    End Function

    Function contextopen()
        contextdata = Split(contextfirststring)
    End Function
    Function contextset()
        contextdatachecked = SplitComment(contextsecondstring)
        CheckRadiobuttons(contextRadiobuttons, contextdatachecked)
    End Function
    Function contexttoolopen()
        contexttooldata = SplitSC(contextthirdstring)
        contexttooldict = listtodictionary(contexttooldata)
        AddToolTip(contextRadiobuttons, contexttooldict)
    End Function

    Function otheropen()
        ' The last section follows the same pattern; its buttons come from Panels3RadioButtons
        ' instead of PanelsRadioButtons.
        otherdata = Split(otherfirststring)
    End Function
    Function otherset()
        otherdatachecked = SplitComment(othersecondstring)
        CheckRadiobuttons(otherRadiobuttons, otherdatachecked)
    End Function
    Function othertoolopen()
        othertooldata = SplitSC(otherthirdstring)
        othertooldict = listtodictionary(othertooldata)
        AddToolTip(otherRadiobuttons, othertooldict)
    End Function

    'function that makes 2 radiobuttons with a button each and a None radiobutton in every Panel
    Function PanelsRadioButtons(ByVal tabpageindex As Integer, ByVal datastring As List(Of String), ByVal Radiobuttons As List(Of RadioButton))
        ' Each panel holds list entries 2m-1 and 2m plus a None button. WinForms radio buttons in
        ' one container exclude each other, so each panel allows one choice. Every option gets a
        ' small edit button beside it, and controls are appended to Radiobuttons and editButtons
        ' in creation order, which SelectOppositeRb relies on through the button names.
        Dim datacount As Integer = 0
        Dim columnleft As Integer = 0
        Dim columnfirstpanel As Integer = 1
        Dim panelwidth As Integer = 407
        Dim panelheight As Integer = 27
        ' Each option slot advances by radiobuttonwidth plus 4. The option starts at leftset, and
        ' its 17-wide edit button at leftset + 173. With leftset starting at 6, the first edit
        ' button is at 179, the second option at 200 and the None button at 394.
        Dim radiobuttonwidth As Integer = 190
        ' Empty entries are not counted, and a half panel is rounded up: 7 entries give 4 panels,
        ' and the eighth option gets no text. An empty string gives 1 empty entry, so 0 panels.
        Dim half = datastring.FindAll(Function(entry) entry <> "").Count / 2
        Dim rounded As Integer = Math.Ceiling(half)
        For m As Integer = 1 To rounded
            'create Panels
            Dim MyPanel As New Panel
            MyPanel.Name = "Panel" & Convert.ToString(m)
            MyPanel.Left = columnleft
            ' Top restarts within each column. In the first column, panel 3 sits at 27 * (3 - 1) =
            ' 54.
            MyPanel.Top = panelheight * (m - columnfirstpanel)
            MyPanel.Height = panelheight
            MyPanel.Width = panelwidth
            'add the panel object to the parent form 
            tcon.TabPages(tabpageindex).Controls.Add(MyPanel)

            Dim leftset As Integer = 6
            For c As Integer = 1 To 3
                If c < 3 Then
                    Dim MyRadioButton = New RadioButton()
                    MyRadioButton.Size = New System.Drawing.Size(radiobuttonwidth - 17, 17)
                    MyRadioButton.Name = "RadioButton" & Convert.ToString(m) & Convert.ToString(c)
                    MyRadioButton.Left = leftset
                    MyRadioButton.Top = 5

                    Dim MyEditButton = New Button()
                    MyEditButton.Size = New System.Drawing.Size(17, 17)
                    MyEditButton.Name = "ReadButton" & Convert.ToString(m) & Convert.ToString(c)
                    MyEditButton.Left = leftset + (radiobuttonwidth - 17)
                    MyEditButton.Top = 5

                    Dim RadioButtonText As String
                    ' Slots past the end of the list keep an empty radio button and an edit button
                    ' with no text. Positions follow the full list, including any empty entries
                    ' from Split.
                    If datacount < datastring.Count Then
                        'change RadioButton Text property to lists every element
                        MyRadioButton.Text = datastring(datacount)
                        'change Edit Button Text property to lists element's first word
                        RadioButtonText = datastring(datacount)
                        ' The edit button shows only the text before the first space: an option
                        ' "Foo -Bar" gives "Foo", and a text with no space is used whole.
                        If RadioButtonText.IndexOf(" ") <> -1 Then
                            MyEditButton.Text = RadioButtonText.Substring(0, RadioButtonText.IndexOf(" "))
                        Else
                            MyEditButton.Text = RadioButtonText
                        End If
                        MyEditButton.Font = New Font("Microsoft Sans Serif", 6, FontStyle.Bold)
                    End If
                    ' datacount counts slots, not filled entries, so it advances by 2 per panel
                    ' even when the list has run out. The column checks below depend on that.
                    datacount = datacount + 1
                    ' The first and second options in a panel get different background colours.
                    If c = 1 Then
                        MyRadioButton.BackColor = Color.SkyBlue
                    Else
                        MyRadioButton.BackColor = Color.PowderBlue
                    End If
                    MyRadioButton.UseVisualStyleBackColor = True

                    leftset = leftset + (radiobuttonwidth + 4)
                    'add the object to the parent form 
                    MyPanel.Controls.Add(MyRadioButton)
                    MyPanel.Controls.Add(MyEditButton)
                    ' Edit buttons without text are collected too, so every one of them gets the
                    ' click handler.
                    editButtons.Add(MyEditButton)
                    Radiobuttons.Add(MyRadioButton)
                ElseIf c = 3 Then
                    'None radiobutton at the end of the Panel
                    Dim MyNoneRadioButton = New RadioButton()
                    MyNoneRadioButton.Size = New System.Drawing.Size(17, 17)
                    ' The name encodes panel and slot, for example "RadioButton53" for panel 5's
                    ' None. SelectOppositeRb finds options by the same "RadioButton" + panel +
                    ' slot pattern.
                    MyNoneRadioButton.Name = "RadioButton" & Convert.ToString(m) & Convert.ToString(c)
                    MyNoneRadioButton.Left = leftset
                    MyNoneRadioButton.Top = 5
                    ' The text "None" is what OutputRadiobuttons and OutputRadiobuttonsToSaveRb
                    ' filter on, so checking this button writes nothing for the panel.
                    MyNoneRadioButton.Text = "None"
                    MyNoneRadioButton.BackColor = Color.Gray
                    MyPanel.Controls.Add(MyNoneRadioButton)
                    Radiobuttons.Add(MyNoneRadioButton)
                End If
            Next c
            ' Every 30 slots (15 panels) starts a new column one panel width to the right.
            ' columnfirstpanel is set so the next panel's top goes back to 0; for panel 16 that is
            ' 27 * (16 - 16). There is no further step after a fourth column.
            If datacount = 30 Then
                columnleft = columnleft + panelwidth
                columnfirstpanel = 16
            End If
            If datacount = 60 Then
                columnleft = columnleft + panelwidth
                columnfirstpanel = 31
            End If
            If datacount = 90 Then
                columnleft = columnleft + panelwidth
                columnfirstpanel = 46
            End If
        Next m
    End Function

    ''' <summary>
    ''' Attaches ReadFunctionScript to every edit button collected so far. It must run once, after
    ''' all tabs are built. AddHandler does not skip existing handlers, so a second call would make
    ''' each click run the handler twice.
    ''' </summary>
    Function AddEditButtonHandlers()
        'Combine all the buttons event handlers on a single form
        For Each M As Button In editButtons
            AddHandler M.Click, AddressOf ReadFunctionScript

        Next
    End Function

    ''' <summary>
    ''' Uses the clicked button's Text, which is the first word of the option text, to set
    ''' functionNameReadEdit. ReadEditForm is then opened modally, so this call blocks until that
    ''' dialog closes.
    ''' </summary>
    Private Sub ReadFunctionScript(Sender As Object, e As EventArgs)
        If TypeOf (Sender) Is Button Then
            ' Sender is typed Object, so .Text is resolved late at run time. For an edit button
            ' showing "Foo", the field becomes "function Foo".
            functionNameReadEdit = "function " + Sender.Text
            Dim ReadEditF As New ReadEditForm
            ReadEditF.ShowDialog()
        End If
    End Sub

    'function that makes 3 radiobuttons with a button each and a None radiobutton in every Panel
    Function Panels3RadioButtons(ByVal tabpageindex As Integer, ByVal datastring As List(Of String), ByVal Radiobuttons As List(Of RadioButton))
        ' Same scheme as PanelsRadioButtons, but each panel holds three options and a None button.
        ' The panel is 606 wide and grey, options start at 11, and all options share one colour.
        ' Slots are numbered 1 to 3 for options and 4 for None.
        Dim datacount As Integer = 0
        Dim columnleft As Integer = 0
        Dim columnfirstpanel As Integer = 1
        Dim panelwidth As Integer = 606
        Dim panelheight As Integer = 27
        Dim radiobuttonwidth As Integer = 190
        ' Empty entries are not counted, and a partial panel is rounded up. Seven entries give
        ' 2.33, so 3 panels and 9 slots, and the last two slots stay empty. An empty section
        ' string gives no panels.
        Dim third = datastring.FindAll(Function(entry) entry <> "").Count / 3
        Dim rounded As Integer = Math.Ceiling(third)
        For m As Integer = 1 To rounded
            Dim MyPanel As New Panel
            MyPanel.Name = "Panel" & Convert.ToString(m)
            MyPanel.Left = columnleft
            MyPanel.Top = panelheight * (m - columnfirstpanel)
            MyPanel.Height = panelheight
            MyPanel.Width = panelwidth
            MyPanel.BackColor = Color.LightGray
            'add the panel object to the parent form 
            tcon.TabPages(tabpageindex).Controls.Add(MyPanel)

            Dim leftset As Integer = 11
            For c As Integer = 1 To 4
                If c < 4 Then
                    Dim MyRadioButton = New RadioButton()
                    MyRadioButton.Size = New System.Drawing.Size(radiobuttonwidth - 17, 17)
                    MyRadioButton.Name = "RadioButton" & Convert.ToString(m) & Convert.ToString(c)
                    MyRadioButton.Left = leftset
                    MyRadioButton.Top = 5
                    Dim MyEditButton = New Button()
                    MyEditButton.Size = New System.Drawing.Size(17, 17)
                    MyEditButton.Name = "ReadButton" & Convert.ToString(m) & Convert.ToString(c)
                    MyEditButton.Left = leftset + (radiobuttonwidth - 17)
                    MyEditButton.Top = 5
                    Dim RadioButtonText As String
                    If datacount < datastring.Count Then
                        'change RadioButton Text property to lists every element
                        MyRadioButton.Text = datastring(datacount)
                        'change ReadButton Text property to lists element's first word
                        RadioButtonText = datastring(datacount)
                        If RadioButtonText.IndexOf(" ") <> -1 Then
                            MyEditButton.Text = RadioButtonText.Substring(0, RadioButtonText.IndexOf(" "))
                        Else
                            MyEditButton.Text = RadioButtonText
                        End If
                        ' Same first-word rule as the two-option layout, in a regular rather than
                        ' bold style.
                        MyEditButton.Font = New Font("Microsoft Sans Serif", 6, FontStyle.Regular)
                    End If
                    datacount = datacount + 1
                    MyRadioButton.BackColor = Color.SkyBlue
                    MyRadioButton.UseVisualStyleBackColor = True

                    leftset = leftset + (radiobuttonwidth + 4)
                    'add the object to the parent form 
                    MyPanel.Controls.Add(MyRadioButton)
                    MyPanel.Controls.Add(MyEditButton)
                    editButtons.Add(MyEditButton)
                    Radiobuttons.Add(MyRadioButton)
                ElseIf c = 4 Then
                    'None radiobutton at the end of the Panel
                    Dim MyNoneRadioButton = New RadioButton()
                    MyNoneRadioButton.Size = New System.Drawing.Size(17, 17)
                    ' None is slot 4 here, for example "RadioButton34" for panel 3.
                    MyNoneRadioButton.Name = "RadioButton" & Convert.ToString(m) & Convert.ToString(c)
                    MyNoneRadioButton.Left = leftset
                    MyNoneRadioButton.Top = 5
                    MyNoneRadioButton.Text = "None"
                    MyNoneRadioButton.BackColor = Color.Gray
                    MyPanel.Controls.Add(MyNoneRadioButton)
                    Radiobuttons.Add(MyNoneRadioButton)
                End If
            Next c
            ' datacount grows by 3 per panel, so 30 is reached after panel 10. Setting
            ' columnfirstpanel to 11 puts panel 11 at 27 * (11 - 11) = 0 at the top of the next
            ' column. Later columns begin at panels 21 and 31.
            If datacount = 30 Then
                columnleft = columnleft + panelwidth
                columnfirstpanel = 11
            End If
            If datacount = 60 Then
                columnleft = columnleft + panelwidth
                columnfirstpanel = 21
            End If
            If datacount = 90 Then
                columnleft = columnleft + panelwidth
                columnfirstpanel = 31
            End If
        Next m
    End Function

    'function to CHECK radiobuttons as lists elements
    Function CheckRadiobuttons(ByVal Radiobuttons As List(Of RadioButton), ByVal datastringchecked As List(Of String))
        ' Compares each listed text with every button's exact Text. When two options of one panel
        ' are both listed, checking the later one unchecks the earlier through the panel's
        ' grouping, so the later entry in the list wins.
        For Each element As String In datastringchecked
            For Each rd In Radiobuttons
                If rd.Text = element Then
                    rd.Checked = True
                End If
            Next
        Next
    End Function

    'function to select opposite radiobutton to current one 
    Function SelectOppositeRb(ByVal Radiobuttons As List(Of RadioButton))
        ' Swaps each panel's choice between its first and second option. A checked "RadioButton71"
        ' queues "RadioButton72", and the reverse. A panel whose None is checked, or with nothing
        ' checked, queues nothing and stays as it is.
        Dim radiobuttonsFinal As New List(Of String)
        For Each rd In Radiobuttons
            For m As Integer = 1 To Radiobuttons.Count
                ' m runs up to the list's count, which is always larger than the number of panels,
                ' so every panel number is tried. Names such as "RadioButton121" match only for m
                ' = 12, because the slot is always one final digit.
                If rd.Checked And rd.Name = "RadioButton" & Convert.ToString(m) & "1" Then
                    radiobuttonsFinal.Add("RadioButton" & Convert.ToString(m) & "2")
                End If
                If rd.Checked And rd.Name = "RadioButton" & Convert.ToString(m) & "2" Then
                    radiobuttonsFinal.Add("RadioButton" & Convert.ToString(m) & "1")
                End If
            Next
        Next
        ' Targets are applied only after the full scan, so every swap is based on the state before
        ' any change. Checking the target unchecks its partner automatically because both share a
        ' panel.
        For Each rd As RadioButton In Radiobuttons
            For Each element As String In radiobuttonsFinal
                If rd.Name = element Then
                    rd.Checked = True
                End If
            Next
        Next
    End Function

    Function ClearOutputTextbox()
        txtOutput.Text = ""
    End Function

    'functions to uncheck all radiobuttons
    Function ClearAllRadiobuttons()
        ' Unchecks every button, None included, in all eleven sections, so after this no panel has
        ' a choice until SetSelect or the user picks one.
        ClearRadiobuttons(privacytelRadiobuttons)
        ClearRadiobuttons(uiperRadiobuttons)
        ClearRadiobuttons(onedriveRadiobuttons)
        ClearRadiobuttons(systemRadiobuttons)
        ClearRadiobuttons(startRadiobuttons)
        ClearRadiobuttons(uwpRadiobuttons)
        ClearRadiobuttons(gamingRadiobuttons)
        ClearRadiobuttons(schedRadiobuttons)
        ClearRadiobuttons(defsecRadiobuttons)
        ClearRadiobuttons(contextRadiobuttons)
        ClearRadiobuttons(otherRadiobuttons)
    End Function

    Function ClearRadiobuttons(ByVal Radiobuttons As List(Of RadioButton))
        For Each rd As RadioButton In Radiobuttons
            rd.Checked = False
        Next
    End Function

    'function which calls all set functions to select all radiobuttons or set the shipped defaults toosl or check files
    Function SetSelect()
        ' Applies the current "second" strings to every section. Callers clear all buttons first
        ' so options absent from the file end up unchecked, not left from an earlier selection.
        privacytelset()
        uiperset()
        onedriveset()
        systemset()
        startset()
        uwpset()
        gamingset()
        schedset()
        defsecset()
        contextset()
        otherset()
    End Function

    'function to output the text of the RadioButtons to Output
    Function OutputAllRadiobuttons()
        ' Builds the full script in one string and puts it in the output text box. The parts come
        ' in this order: fixed header lines that clear the console, set the title and import a
        ' module from the script's own folder ($PSScriptRoot); the begindata lines; then one "#"
        ' heading per section followed by its checked options; and finally the enddata lines.
        Dim finalstring As String = ""
        finalstring += "Clear-Host"
        finalstring += vbCrLf
        finalstring += "$Host.UI.RawUI.WindowTitle = 'Windows 10 Sophia Script v5.3 | Copyright devone & devtwo, 2015 to 2020'"
        finalstring += vbCrLf
        finalstring += "Remove-Module -Name Sophia -Force -ErrorAction Ignore"
        finalstring += vbCrLf
        finalstring += "Import-Module -Name $PSScriptRoot\Sophia.psd1 -PassThru -Force"
        finalstring += vbCrLf
        finalstring += "Import-LocalizedData -BindingVariable Global:Localization -FileName Sophia"
        finalstring += vbCrLf
        ' Each begindata entry becomes one line of the script, before any section heading.
        For Each element As String In begindata
            finalstring += element
            finalstring += vbCrLf
        Next
        finalstring += vbCrLf
        finalstring += "# Privacy & Telemetry"
        finalstring += vbCrLf
        finalstring += vbCrLf
        'radiobuttons part of string
        finalstring += OutputRadiobuttons(privacytelRadiobuttons)
        finalstring += vbCrLf
        finalstring += "# UI and Personalization"
        finalstring += vbCrLf
        finalstring += vbCrLf
        'radiobuttons part of string
        finalstring += OutputRadiobuttons(uiperRadiobuttons)
        finalstring += vbCrLf
        finalstring += "# OneDrive"
        finalstring += vbCrLf
        finalstring += vbCrLf
        'radiobuttons part of string
        finalstring += OutputRadiobuttons(onedriveRadiobuttons)
        finalstring += vbCrLf
        finalstring += "# System"
        finalstring += vbCrLf
        finalstring += vbCrLf
        'radiobuttons part of string
        finalstring += OutputRadiobuttons(systemRadiobuttons)
        finalstring += vbCrLf
        finalstring += "# Start"
        finalstring += vbCrLf
        finalstring += vbCrLf
        'radiobuttons part of string
        finalstring += OutputRadiobuttons(startRadiobuttons)
        finalstring += vbCrLf
        finalstring += "# UWP"
        finalstring += vbCrLf
        finalstring += vbCrLf
        'radiobuttons part of string
        finalstring += OutputRadiobuttons(uwpRadiobuttons)
        finalstring += vbCrLf
        finalstring += "# Gaming"
        finalstring += vbCrLf
        finalstring += vbCrLf
        'radiobuttons part of string
        finalstring += OutputRadiobuttons(gamingRadiobuttons)
        finalstring += vbCrLf
        finalstring += "# Scheduled"
        finalstring += vbCrLf
        finalstring += vbCrLf
        'radiobuttons part of string
        finalstring += OutputRadiobuttons(schedRadiobuttons)
        finalstring += vbCrLf
        finalstring += "# Defender & Security"
        finalstring += vbCrLf
        finalstring += vbCrLf
        'radiobuttons part of string
        finalstring += OutputRadiobuttons(defsecRadiobuttons)
        finalstring += vbCrLf
        finalstring += "# Context"
        finalstring += vbCrLf
        finalstring += vbCrLf
        'radiobuttons part of string
        finalstring += OutputRadiobuttons(contextRadiobuttons)
        finalstring += vbCrLf
        finalstring += "# Other"
        finalstring += vbCrLf
        finalstring += vbCrLf
        'radiobuttons part of string
        finalstring += OutputRadiobuttons(otherRadiobuttons)
        finalstring += vbCrLf
        ' Final commands after all sections, joined by line breaks.
        For Each element As String In enddata
            finalstring += element
            ' The comparison is by value against the last entry, which leaves the script without a
            ' trailing line break.
            If element <> enddata(enddata.Count - 1) Then
                finalstring += vbCrLf
            End If
        Next

        ' Replaces whatever the text box held, including a selection-format text from
        ' OutputRbToSave.
        txtOutput.Text = finalstring
    End Function

    'function used in OutputAllRadiobuttons()
    Function OutputRadiobuttons(ByVal rb As List(Of RadioButton))
        ' Collects the trimmed text of each checked button, one per line, in the list's creation
        ' order. Buttons whose text is "None" or "LeaveAlone" are skipped, so such a choice adds
        ' nothing to the output.
        Dim none = "None"
        Dim leavealone = "LeaveAlone"
        Dim radiobuttonspart As String = ""

        For Each rd In rb
            If rd.Checked And (rd.Text <> none) And (rd.Text <> leavealone) Then
                radiobuttonspart += rd.Text.Trim()
                radiobuttonspart += vbCrLf
            End If
        Next
        OutputRadiobuttons = radiobuttonspart
    End Function

    'function used in OutputRbToSave()
    Function OutputRadiobuttonsToSaveRb(ByVal rb As List(Of RadioButton))
        ' Same filter as OutputRadiobuttons, but each text is followed by a comma and a CR LF
        ' pair, three characters in all. OutputRbToSave strips those three from the final entry.
        Dim none = "None"
        Dim leavealone = "LeaveAlone"
        Dim radiobuttonspart As String = ""

        For Each rd In rb
            If rd.Checked And (rd.Text <> none) And (rd.Text <> leavealone) Then
                radiobuttonspart += rd.Text.Trim()
                radiobuttonspart += ","
                radiobuttonspart += vbCrLf
            End If
        Next
        OutputRadiobuttonsToSaveRb = radiobuttonspart
    End Function

    'function that output the text of the RadioButtons to SaveAs or Save
    Function OutputRbToSave()
        ' Writes the selection in the marker format that OpenSelectFileOpen reads back: each
        ' marker on its own line, then that section's checked options separated by commas, and
        ' "<#end#>" at the end. When the file is re-read, line breaks are removed, so "A,\r\nB"
        ' becomes "A,B".
        OutputAllRadiobuttons()
        Dim finalstring As String = ""
        Dim privacytel As String = OutputRadiobuttonsToSaveRb(privacytelRadiobuttons)
        Dim uiper As String = OutputRadiobuttonsToSaveRb(uiperRadiobuttons)
        Dim onedrive As String = OutputRadiobuttonsToSaveRb(onedriveRadiobuttons)
        Dim system As String = OutputRadiobuttonsToSaveRb(systemRadiobuttons)
        Dim start As String = OutputRadiobuttonsToSaveRb(startRadiobuttons)
        Dim uwp As String = OutputRadiobuttonsToSaveRb(uwpRadiobuttons)
        Dim gaming As String = OutputRadiobuttonsToSaveRb(gamingRadiobuttons)
        Dim sched As String = OutputRadiobuttonsToSaveRb(schedRadiobuttons)
        Dim defsec As String = OutputRadiobuttonsToSaveRb(defsecRadiobuttons)
        Dim context As String = OutputRadiobuttonsToSaveRb(contextRadiobuttons)
        Dim other As String = OutputRadiobuttonsToSaveRb(otherRadiobuttons)

        finalstring += privacytelfindstring
        finalstring += vbCrLf
        ' The trailing comma and CR LF are cut from the last option. "A,\r\nB,\r\n" has length 8,
        ' and Substring(0, 5) leaves "A,\r\nB". An empty section writes only the marker and a
        ' blank line.
        If Len(privacytel) <> 0 Then
            finalstring += privacytel.Substring(0, Len(privacytel) - 3)
        End If
        finalstring += vbCrLf

        finalstring += uiperfindstring
        finalstring += vbCrLf
        If Len(uiper) <> 0 Then
            finalstring += uiper.Substring(0, Len(uiper) - 3)
        End If
        finalstring += vbCrLf

        finalstring += onedrivefindstring
        finalstring += vbCrLf
        If Len(onedrive) <> 0 Then
            finalstring += onedrive.Substring(0, Len(onedrive) - 3)
        End If
        finalstring += vbCrLf

        finalstring += systemfindstring
        finalstring += vbCrLf
        If Len(system) <> 0 Then
            finalstring += system.Substring(0, Len(system) - 3)
        End If
        finalstring += vbCrLf

        finalstring += startfindstring
        finalstring += vbCrLf
        If Len(start) <> 0 Then
            finalstring += start.Substring(0, Len(start) - 3)
        End If
        finalstring += vbCrLf

        finalstring += uwpfindstring
        finalstring += vbCrLf
        If Len(uwp) <> 0 Then
            finalstring += uwp.Substring(0, Len(uwp) - 3)
        End If
        finalstring += vbCrLf

        finalstring += gamingfindstring
        finalstring += vbCrLf
        If Len(gaming) <> 0 Then
            finalstring += gaming.Substring(0, Len(gaming) - 3)
        End If
        finalstring += vbCrLf

        finalstring += schedfindstring
        finalstring += vbCrLf
        If Len(sched) <> 0 Then
            finalstring += sched.Substring(0, Len(sched) - 3)
        End If
        finalstring += vbCrLf

        finalstring += defsecfindstring
        finalstring += vbCrLf
        If Len(defsec) <> 0 Then
            finalstring += defsec.Substring(0, Len(defsec) - 3)
        End If
        finalstring += vbCrLf

        finalstring += contextfindstring
        finalstring += vbCrLf
        If Len(context) <> 0 Then
            finalstring += context.Substring(0, Len(context) - 3)
        End If
        finalstring += vbCrLf

        finalstring += otherfindstring
        finalstring += vbCrLf
        If Len(other) <> 0 Then
            finalstring += other.Substring(0, Len(other) - 3)
        End If
        finalstring += vbCrLf

        ' The end marker is required by OpenSelectFileOpen's count of twelve, and it closes the
        ' last section for firststringreturn.
        finalstring += "<#end#>"

        ' The text box now holds selection-format text, which btnRun refuses because it contains
        ' the first section marker.
        txtOutput.Text = finalstring
    End Function

    ''' <summary>
    ''' Builds the whole UI from the files. The data and tooltip files are parsed first, then for
    ''' each section the option list is split, its panels are built and tooltips are attached, and
    ''' finally the edit buttons are wired.
    ''' </summary>
    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Run only if all 3 files exist
        If CheckFiles() Then
            ' If any of the three files is missing, CheckFiles shows the list and nothing is
            ' parsed. The first and third strings stay empty, every Split yields a single ""
            ' entry, so each tab gets no panels and empty tooltip maps.
            OpenDataFile()
            OpenToolTipFile()
        End If

        'open data and tooltip, make radiobuttons for privacy & telemetry
        privacytelopen()
        PanelsRadioButtons(0, privacyteldata, privacytelRadiobuttons)
        privacyteltoolopen()
        'open data and tooltip, make radiobuttons for ui & personal
        uiperopen()
        PanelsRadioButtons(1, uiperdata, uiperRadiobuttons)
        uipertoolopen()
        'open data and tooltip, make radiobuttons for OneDrive
        onedriveopen()
        PanelsRadioButtons(2, onedrivedata, onedriveRadiobuttons)
        onedrivetoolopen()
        'open data and tooltip, make radiobuttons for system
        systemopen()
        PanelsRadioButtons(3, systemdata, systemRadiobuttons)
        systemtoolopen()
        'open data and tooltip, make radiobuttons for start
        startopen()
        PanelsRadioButtons(4, startdata, startRadiobuttons)
        starttoolopen()
        'open data and tooltip, make radiobuttons for UWP
        uwpopen()
        PanelsRadioButtons(5, uwpdata, uwpRadiobuttons)
        uwptoolopen()
        'open data and tooltip, make radiobuttons for Gaming
        gamingopen()
        PanelsRadioButtons(6, gamingdata, gamingRadiobuttons)
        gamingtoolopen()
        'open data and tooltip, make radiobuttons for scheduled
        schedopen()
        PanelsRadioButtons(7, scheddata, schedRadiobuttons)
        schedtoolopen()
        'open data and tooltip, make radiobuttons for defender & security
        defsecopen()
        PanelsRadioButtons(8, defsecdata, defsecRadiobuttons)
        defsectoolopen()
        'open data and tooltip, make radiobuttons for context
        contextopen()
        PanelsRadioButtons(9, contextdata, contextRadiobuttons)
        contexttoolopen()
        'open data and tooltip, make radiobuttons for other
        otheropen()
        Panels3RadioButtons(10, otherdata, otherRadiobuttons)
        othertoolopen()
        ' Runs after every tab is built, so all edit buttons in editButtons get the click handler
        ' exactly once.
        AddEditButtonHandlers()
    End Sub

    Private Sub OpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click
        ' The chosen file must contain all twelve markers. Otherwise OpenSelectFileOpen only shows
        ' a message.
        Dim opf As New OpenFileDialog()
        If opf.ShowDialog() = DialogResult.OK Then
            OpenSelectFileOpen(opf.FileName)
            ' Clearing runs even when the file was rejected. SetSelect then reapplies the second
            ' strings from the last successful load, so the previous selection reappears.
            ClearAllRadiobuttons()
            SetSelect()
        End If
    End Sub

    Private Sub DefaultsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefaultsToolStripMenuItem.Click
        ' Loads the defaults file shipped next to the program, then replaces the current selection
        ' with it in the same clear-then-set order.
        OpenSelectFile(DefaultFileName)
        ClearAllRadiobuttons()
        SetSelect()
        tssl.Text = "Defaults loaded"
    End Sub

    Private Sub OppositeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OppositeToolStripMenuItem.Click
        ' Only the ten sections built by PanelsRadioButtons are passed; their panels pair option 1
        ' with option 2.
        SelectOppositeRb(privacytelRadiobuttons)
        SelectOppositeRb(uiperRadiobuttons)
        SelectOppositeRb(onedriveRadiobuttons)
        SelectOppositeRb(systemRadiobuttons)
        SelectOppositeRb(startRadiobuttons)
        SelectOppositeRb(uwpRadiobuttons)
        SelectOppositeRb(gamingRadiobuttons)
        SelectOppositeRb(schedRadiobuttons)
        SelectOppositeRb(defsecRadiobuttons)
        SelectOppositeRb(contextRadiobuttons)
        tssl.Text = "Opposite radiobuttons chosen"
    End Sub

    Private Sub ClearAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearAllToolStripMenuItem.Click
        ' Leaves every panel with nothing checked, so no option of any section is written by the
        ' output functions.
        ClearAllRadiobuttons()
        tssl.Text = "Cleared All Radiobuttons"
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        Dim aF As New aboutForm
        aF.ShowDialog()
    End Sub

    Private Sub btnOutput_Click(sender As Object, e As EventArgs) Handles btnOutput.Click
        ' Replaces the text box with a freshly built script from the current selection.
        OutputAllRadiobuttons()
    End Sub

    Private Sub btnOutputRb_Click(sender As Object, e As EventArgs) Handles btnOutputRb.Click
        ' Replaces the text box with the selection format, which the Rb save buttons write and
        ' Open reads back.
        OutputRbToSave()
    End Sub

    'tests if every required file is present 
    Function CheckFiles()
        ' Checks the three fixed paths, collecting a line for each missing one. A single message
        ' lists all missing files together, and the result is False unless all three were found.
        Dim filesfound As Integer = 0
        Dim completed As Boolean = True
        Dim missingfiles As String = ""
        If Not CheckFileExists(DataFileName) Then
            missingfiles += DataFileName + " does not exist" + vbCrLf
        Else
            filesfound = filesfound + 1
        End If

        If Not CheckFileExists(DefaultFileName) Then
            missingfiles += DefaultFileName + " does not exist" + vbCrLf
        Else
            filesfound = filesfound + 1
        End If

        If Not CheckFileExists(ToolTipFileName) Then
            missingfiles += ToolTipFileName + " does not exist" + vbCrLf
        Else
            filesfound = filesfound + 1
        End If

        ' filesfound can only reach NumberOfFiles when all three checks passed.
        If filesfound <> NumberOfFiles Then
            completed = False
            MsgBox(missingfiles)
        End If

        Return completed
    End Function

    'checks if one file is present
    Public Function CheckFileExists(ByVal strFileName As String)

        ' Dir returns the first name matching the given path or pattern, and an empty string when
        ' there is none. The result is False for "" and True otherwise.
        Dim strHolder As String
        strHolder = Dir(strFileName)
        If strHolder = "" Then
            CheckFileExists = False

            Exit Function
        Else
            CheckFileExists = True
        End If

    End Function

    Private Sub btnSaveAs_Click(sender As Object, e As EventArgs) Handles btnSaveAs.Click
        Dim sf As SaveFileDialog = New SaveFileDialog
        ' Save As always asks for a path, writes the text box as it stands, and remembers the path
        ' so later Save clicks go straight to it.
        sf.Filter = "ps1 files (*.ps1)|*.ps1"
        sf.FilterIndex = 1
        sf.RestoreDirectory = True
        If sf.ShowDialog() = DialogResult.OK Then
            Dim sw As StreamWriter = New StreamWriter(sf.FileName)
            fileNameHolder = sf.FileName
            sw.Write(txtOutput.Text)
            sw.Close()
            tssl.Text = "Saved PowerShell file " + sf.FileName

        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim sf As SaveFileDialog = New SaveFileDialog
        sf.Filter = "ps1 files (*.ps1)|*.ps1"
        sf.FilterIndex = 1
        sf.RestoreDirectory = True

        ' The first Save with no remembered path behaves like Save As. Cancelling the dialog
        ' writes nothing and keeps the holder empty.
        If fileNameHolder = String.Empty Then
            If sf.ShowDialog() = DialogResult.OK Then
                Dim sw As StreamWriter = New StreamWriter(sf.FileName)
                fileNameHolder = sf.FileName

                sw.Write(txtOutput.Text)
                sw.Close()
                tssl.Text = "Saved PowerShell file " + sf.FileName
            End If
        Else
            ' A StreamWriter opened on a path replaces any existing file there, so each Save
            ' overwrites the earlier script.
            Dim sw As StreamWriter = New StreamWriter(fileNameHolder)
            sw.Write(txtOutput.Text)
            sw.Close()
            tssl.Text = "Saved PowerShell file " + fileNameHolder
        End If
    End Sub

    ''' <summary>
    ''' Same flow as btnSave_Click but with its own remembered path, so the script file and the
    ''' selection file are tracked independently. It writes the text box as it stands, whichever
    ''' format it holds.
    ''' </summary>
    Private Sub btnSaveRb_Click(sender As Object, e As EventArgs) Handles btnSaveRb.Click
        Dim sf As SaveFileDialog = New SaveFileDialog
        sf.Filter = "text files (*.txt)|*.txt"
        sf.FilterIndex = 1
        sf.RestoreDirectory = True

        If fileNameHolderRb = String.Empty Then
            If sf.ShowDialog() = DialogResult.OK Then
                Dim sw As StreamWriter = New StreamWriter(sf.FileName)
                fileNameHolderRb = sf.FileName
                sw.Write(txtOutput.Text)
                sw.Close()
                tssl.Text = "Saved PowerShell file " + sf.FileName
            End If
        Else

            Dim sw As StreamWriter = New StreamWriter(fileNameHolderRb)
            sw.Write(txtOutput.Text)
            sw.Close()
            tssl.Text = "Saved PowerShell file " + fileNameHolderRb
        End If
    End Sub

    ''' <summary>
    ''' Always prompts and replaces the remembered selection-file path with the chosen one.
    ''' </summary>
    Private Sub btnSaveAsRb_Click(sender As Object, e As EventArgs) Handles btnSaveAsRb.Click
        Dim sf As SaveFileDialog = New SaveFileDialog
        sf.Filter = "text files (*.txt)|*.txt"
        sf.FilterIndex = 1
        sf.RestoreDirectory = True
        If sf.ShowDialog() = DialogResult.OK Then
            Dim sw As StreamWriter = New StreamWriter(sf.FileName)
            fileNameHolderRb = sf.FileName
            sw.Write(txtOutput.Text)
            sw.Close()
            tssl.Text = "Saved PowerShell file " + sf.FileName

        End If
    End Sub

    Private Sub btnRun_Click(sender As Object, e As EventArgs) Handles btnRun.Click
        Dim outputText = txtOutput.Text
        ' Runs only when the box is not empty and does not contain the first section marker.
        ' Selection-format text from OutputRbToSave always starts with that marker, so it is
        ' refused.
        If outputText <> "" And outputText.IndexOf(privacytelfindstring) = -1 Then
            ' The script is written to a fixed .ps1 name in the program's folder, overwriting the
            ' one from any earlier run.
            Dim sw As StreamWriter = New StreamWriter(Application.StartupPath & "\Sophia.ps1")
            sw.Write(txtOutput.Text)
            sw.Close()
            Dim FILE_NAME As String = Application.StartupPath + "\Sophia.ps1"
            ' SysNative reaches the 64-bit PowerShell when this process runs as 32-bit on 64-bit
            ' Windows. The inner Start-Process with runAs asks for elevation. Shell waits only for
            ' the outer PowerShell, which returns once the elevated one has started, not when the
            ' script finishes. The elevated one starts in the system folder with the default policy,
            ' so it is given the policy and the script's full path too.
            Shell("C:\Windows\SysNative\WindowsPowerShell\v1.0\powershell.exe -ExecutionPolicy Unrestricted Start-Process powershell -Verb runAs -ArgumentList '-ExecutionPolicy Unrestricted -File \""" & FILE_NAME & "\""'", vbNormalFocus, True)
        Else
            ' Shown both for an empty box and for selection-format text.
            MessageBox.Show("Text output window is empty or is not a PowerShell script!" & vbCrLf & "Click 'Output PowerShell' button to create script with your radiobutton choices.")
        End If
    End Sub

    Private Sub DonateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DonateToolStripMenuItem.Click
        ' Hands a fixed web address to Process.Start.
        Process.Start("https://vallalia.com/buy-a-coffee-for-vallalia/")
    End Sub

End Class
