' Reads the whole Alchemy.ini text from the program folder into memory and runs a WinForms
' calculator over it using plain string searches. Choosing a potion or poison effect, or ticking
' All Ingredients, makes CompileIngredients collect matching ingredient names, and FillCbo splits
' that list into the four ingredient combo boxes. Each ingredient choice then runs Make, which
' reads each chosen ingredient's 1st to 4th effect lines from the file and writes the effects they
' share, up to the chosen level, into the result box. Lock buttons keep their state in their own
' Text, where "X" means locked, and strHasFocus tells Make which combo started the call.
Imports System.IO


Public Class frmAlchemyCalc
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Entry point. STAThread gives the UI thread the single-threaded apartment that WinForms
    ''' needs, and Application.Run keeps the form's message loop going until the form closes.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New frmAlchemyCalc)
    End Sub 'Main

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub 'New

    ''' <summary>
    ''' Full text of Alchemy.ini, read once at load. Every search in this form runs over it with
    ''' 1-based InStr and Mid positions.
    ''' </summary>
    Public AlchemyFile As String
    ''' <summary>
    ''' Ingredient names built by CompileIngredients, each ended by vbCrLf. FillCbo splits the text
    ''' back into names at those line ends.
    ''' </summary>
    Public strIngredients As String
    ''' <summary>
    ''' Name of the ingredient combo whose change is running Make. Each handler sets it before
    ''' calling Make and clears it afterwards, so calls to Make from other places see it empty.
    ''' </summary>
    Public strHasFocus As String
    ''' <summary>
    ''' Make does nothing until this is set, and the ingredient handlers record strHasFocus only
    ''' once it is set.
    ''' </summary>
    Public bolFormLoaded As Boolean
#End Region


    Private Sub frmAlchemyCalc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bolFormLoaded = True

        ' The file must sit beside the executable. ReadToEnd keeps the line ends, and the parsing
        ' below steps over them as two-character CR LF pairs.
        Dim reader As StreamReader = File.OpenText(AppPath() + "\Alchemy.ini")
        AlchemyFile = reader.ReadToEnd()
        reader.Close()

    End Sub

    ''' <summary>
    ''' Folder the executable started from, without a trailing backslash, so callers add one.
    ''' </summary>
    Private Function AppPath() As String
        AppPath = Application.StartupPath
    End Function

    ''' <summary>
    ''' Switching to poisons resets the poison list to its prompt text, shows it in place of the
    ''' potion list and moves focus there.
    ''' </summary>
    Private Sub radPoison_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPoison.CheckedChanged

        If radPoison.Checked = True Then
            cboPoison.Text = "[Choose Effect]"
            cboPoison.Visible = True
            cboPotion.Visible = False

            cboPoison.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the poison handler: shows the potion list with its prompt text, hides the poison
    ''' list and focuses the potion list.
    ''' </summary>
    Private Sub radPotion_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPotion.CheckedChanged

        If radPotion.Checked = True Then
            cboPotion.Text = "[Choose Effect]"
            cboPotion.Visible = True
            cboPoison.Visible = False

            cboPotion.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Any potion effect pick rebuilds the ingredient list and refills the four combos.
    ''' </summary>
    Private Sub cboPotion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPotion.SelectedIndexChanged

        CompileIngredients()

    End Sub

    ''' <summary>
    ''' Any poison effect pick rebuilds the ingredient list and refills the four combos.
    ''' </summary>
    Private Sub cboPoison_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPoison.SelectedIndexChanged

        CompileIngredients()

    End Sub

    ''' <summary>
    ''' Rebuilds strIngredients from scratch and then calls FillCbo. The search text comes from the
    ''' visible effect list, or is "*" when both radio buttons are disabled, which is how All
    ''' Ingredients mode reaches this method.
    ''' </summary>
    Private Sub CompileIngredients()

        Dim strEffectType As String
        Dim intInstr As Integer = 0
        Dim strIngredient As String = ""

        strIngredients = ""

        ' A radio button counts only while it is both checked and enabled. chkAllIngredients
        ' disables both buttons, so that mode always falls through to "*".
        If radPoison.Checked = True And radPoison.Enabled = True Then
            strEffectType = cboPoison.Text
        Else
            If radPotion.Checked = True And radPotion.Enabled = True Then
                strEffectType = cboPotion.Text
            Else
                'Force the All Ingredients option == "*", the marker that starts each ingredient
                strEffectType = "*"

            End If
        End If

        ' An empty effect text skips the search, leaving the combos with only "-none-" after
        ' FillCbo.
        If strEffectType <> "" Then


            ' In all-ingredients mode the forced "*" only serves as the stop condition.
            ' Ingredients are stepped by their "*" markers, so the walk stops once no marker
            ' follows the current position, or the marker found is the "*" that ends the file.
            Do While InStr(intInstr + 1, AlchemyFile, strEffectType) <> 0


                If chkAllIngredients.Checked = True Then


                    ' Example: with the next "*" at position 40, intInstr becomes 41, just past
                    ' the marker. GetIngredient then steps back from 41 to that marker, and the
                    ' next pass searches from 42.
                    intInstr = InStr(intInstr + 1, AlchemyFile, "*") + 1
                    If intInstr > Len(AlchemyFile) Then Exit Do


                Else
                    ' The effect text is matched together with the line end that follows it, so a
                    ' match must run to the end of a line. The next search starts one character
                    ' past this match.
                    intInstr = InStr(intInstr + 1, AlchemyFile, strEffectType & vbCrLf)
                    If intInstr = 0 Then Exit Do
                End If

                ' GetIngredient turns a position inside an ingredient's block into that
                ' ingredient's name by going back to the nearest "*" before it.
                strIngredient = GetIngredient(intInstr) & vbCrLf

                If chkAllIngredients.Checked = True Then
                    strIngredients = strIngredients & strIngredient
                Else
                    ' Prefixes the name with the single character five places before the match.
                    ' Make reads effect text starting five characters after its "1st" to "4th"
                    ' labels. Example: a label starting at 95 gives a match at 100, and the prefix
                    ' shows the character at 95.
                    strIngredients = strIngredients & "(" & Mid(AlchemyFile, intInstr - 5, 1) & ")" & strIngredient
                End If


            Loop

        End If

        FillCbo()

    End Sub

    ''' <summary>
    ''' Refills all four ingredient combos from strIngredients. It then enables only the first
    ''' combo, in order 1 to 4, whose lock is not set.
    ''' </summary>
    Private Sub FillCbo()

        Dim i, intPosStart, intPosEnd As Integer
        Dim intCount As Integer

        ' Holds indices 0 to 130, so strIngredients can supply at most 131 names here.
        Dim strList(130) As String

        intCount = 0
        intPosStart = 0
        intPosEnd = 1

        System.Array.Clear(strList, 0, strList.Length - 1)

        ' Every combo gets "-none-" as its first item. A locked combo keeps its current text, so
        ' its choice survives a new effect.
        cboIngredient1.Items.Clear()
        cboIngredient1.Items.Add("-none-")
        If cmdLock1.Text <> "X" Then
            cboIngredient1.Text = "-none-"
        End If
        cboIngredient2.Items.Clear()
        cboIngredient2.Items.Add("-none-")
        If cmdLock2.Text <> "X" Then
            cboIngredient2.Text = "-none-"
        End If
        cboIngredient3.Items.Clear()
        cboIngredient3.Items.Add("-none-")
        If cmdLock3.Text <> "X" Then
            cboIngredient3.Text = "-none-"
        End If
        cboIngredient4.Items.Clear()
        cboIngredient4.Items.Add("-none-")
        If cmdLock4.Text <> "X" Then
            cboIngredient4.Text = "-none-"
        End If


        ' Example: for "A" CR LF "B" CR LF, the first CR is at 2, giving Mid(1, 1) = "A" and a
        ' next start of 4. The next CR is at 5, giving "B" and a start of 7. No CR is found from
        ' 7, so intCount ends at 2.
        Do While InStr(intPosEnd, strIngredients, Chr(13)) <> 0
            intPosStart = InStr(intPosEnd, strIngredients, Chr(13))

            ' Trim removes spaces around each name before it is stored.
            strList(intCount) = Trim(Mid(strIngredients, intPosEnd, intPosStart - intPosEnd))

            intPosEnd = intPosStart + 2
            intCount = intCount + 1

        Loop

        For i = 0 To intCount - 1

            cboIngredient1.Items.Add(strList(i))
            cboIngredient2.Items.Add(strList(i))
            cboIngredient3.Items.Add(strList(i))
            cboIngredient4.Items.Add(strList(i))

        Next

        ' The four checks pick the first unlocked combo in order. It is enabled and any combos
        ' after it are disabled. Combos before it were disabled when they were locked.
        If cmdLock1.Text <> "X" Then
            cboIngredient1.Enabled = True
            cboIngredient2.Enabled = False
            cboIngredient3.Enabled = False
            cboIngredient4.Enabled = False
        End If
        If cmdLock1.Text = "X" And cmdLock2.Text <> "X" Then
            cboIngredient2.Enabled = True
            cboIngredient3.Enabled = False
            cboIngredient4.Enabled = False
        End If
        If cmdLock1.Text = "X" And cmdLock2.Text = "X" And cmdLock3.Text <> "X" Then
            cboIngredient3.Enabled = True
            cboIngredient4.Enabled = False
        End If
        If cmdLock1.Text = "X" And cmdLock2.Text = "X" And cmdLock3.Text = "X" And cmdLock4.Text <> "X" Then
            cboIngredient4.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' Finds the ingredient name that owns intPos. The method steps back 10 characters at a time,
    ''' clamped at 1, until the first "*" found from that point lies at or before the starting
    ''' position. It then returns the text after that "*" up to the next CR. Example: start 57, "*"
    ''' markers at 40 and 80. The search from 47 finds 80, so it steps again. The search from 37
    ''' finds 40, and the name runs from 41 to the line end.
    ''' </summary>
    Private Function GetIngredient(ByVal intPos As Integer) As String

        Dim intStart As Integer
        Dim intEnd As Integer

        intStart = intPos

        ' Starts above any real position so that the loop body runs at least once.
        intEnd = 9999999
        Do While intEnd > intStart

            intPos = intPos - 10
            If intPos < 1 Then intPos = 1
            intEnd = InStr(intPos, AlchemyFile, "*")

        Loop

        intStart = InStr(intEnd, AlchemyFile, Chr(13))

        ' When the found "*" is the last character of the file, nothing is assigned and the
        ' function returns Nothing. The caller then adds only a line end.
        If intEnd < Len(AlchemyFile) Then
            GetIngredient = Mid(AlchemyFile, intEnd + 1, intStart - intEnd - 1)
        End If

    End Function

    ''' <summary>
    ''' Recomputes txtResult from scratch. First it reads up to four effect lines for each selected
    ''' ingredient into strList(ingredient, effect). Then it compares those effects pairwise,
    ''' limited to the level chosen in cboLevel.
    ''' </summary>
    Private Sub Make()

        Dim intPos, intStart, intEnd, intLevel, i, j As Integer
        Dim intSavedI, intSavedEachLevel, intEffect As Integer
        Dim strList(4, 4)

        ' Before Load finishes this returns at once. After that, cboLevel.Text must hold an
        ' integer because CInt converts it.
        If bolFormLoaded = True Then

            'Reset our list and number of levels
            intLevel = CInt(cboLevel.Text)

            txtResult.Text = ""

            ' An ingredient is used only if something other than "-none-" is chosen and its combo
            ' is either editable or locked.
            If cboIngredient1.Text <> "-none-" And (cboIngredient1.Enabled = True Or cmdLock1.Text = "X") Then

                Dim l1s1, l1s2, l1s3, l1s4 As Integer

                ' Mid drops the "(n)" prefix that CompileIngredients puts in front of the name,
                ' and keeps a name without one, as All Ingredients lists them. Example: "(2)Name"
                ' becomes "Name", which is then found in the file.
                intPos = InStr(AlchemyFile, Mid(cboIngredient1.Text, InStr(cboIngredient1.Text, ")") + 1))

                ' Each label is searched forward from the first place the ingredient's name
                ' appears in the file. Its effect text starts five characters after the label and
                ' runs up to the next CR.
                intStart = InStr(intPos, AlchemyFile, "1st")
                l1s1 = InStr(intStart + 5, AlchemyFile, Chr(13))

                strList(1, 1) = Mid(AlchemyFile, intStart + 5, l1s1 - (intStart + 5))

                intPos = InStr(AlchemyFile, Mid(cboIngredient1.Text, InStr(cboIngredient1.Text, ")") + 1))
                intStart = InStr(intPos, AlchemyFile, "2nd")
                l1s2 = InStr(intStart + 5, AlchemyFile, Chr(13))

                strList(1, 2) = Mid(AlchemyFile, intStart + 5, l1s2 - (intStart + 5))

                intPos = InStr(AlchemyFile, Mid(cboIngredient1.Text, InStr(cboIngredient1.Text, ")") + 1))
                intStart = InStr(intPos, AlchemyFile, "3rd")
                l1s3 = InStr(intStart + 5, AlchemyFile, Chr(13))

                strList(1, 3) = Mid(AlchemyFile, intStart + 5, l1s3 - (intStart + 5))

                intPos = InStr(AlchemyFile, Mid(cboIngredient1.Text, InStr(cboIngredient1.Text, ")") + 1))
                intStart = InStr(intPos, AlchemyFile, "4th")
                l1s4 = InStr(intStart + 5, AlchemyFile, Chr(13))

                strList(1, 4) = Mid(AlchemyFile, intStart + 5, l1s4 - (intStart + 5))

            End If

            ' Cleared between blocks so no position carries over from one ingredient to the next.
            intPos = 0
            intStart = 0
            intEnd = 0

            If cboIngredient2.Text <> "-none-" And (cboIngredient2.Enabled = True Or cmdLock2.Text = "X") Then

                Dim l2s1, l2s2, l2s3, l2s4 As Integer

                intPos = InStr(AlchemyFile, Mid(cboIngredient2.Text, InStr(cboIngredient2.Text, ")") + 1))
                intStart = InStr(intPos, AlchemyFile, "1st")
                l2s1 = InStr(intStart + 5, AlchemyFile, Chr(13))

                strList(2, 1) = Mid(AlchemyFile, intStart + 5, l2s1 - (intStart + 5))

                intPos = InStr(AlchemyFile, Mid(cboIngredient2.Text, InStr(cboIngredient2.Text, ")") + 1))
                intStart = InStr(intPos, AlchemyFile, "2nd")
                l2s2 = InStr(intStart + 5, AlchemyFile, Chr(13))

                strList(2, 2) = Mid(AlchemyFile, intStart + 5, l2s2 - (intStart + 5))

                intPos = InStr(AlchemyFile, Mid(cboIngredient2.Text, InStr(cboIngredient2.Text, ")") + 1))
                intStart = InStr(intPos, AlchemyFile, "3rd")
                l2s3 = InStr(intStart + 5, AlchemyFile, Chr(13))

                strList(2, 3) = Mid(AlchemyFile, intStart + 5, l2s3 - (intStart + 5))

                intPos = InStr(AlchemyFile, Mid(cboIngredient2.Text, InStr(cboIngredient2.Text, ")") + 1))
                intStart = InStr(intPos, AlchemyFile, "4th")
                l2s4 = InStr(intStart + 5, AlchemyFile, Chr(13))

                strList(2, 4) = Mid(AlchemyFile, intStart + 5, l2s4 - (intStart + 5))


            End If

            intPos = 0
            intStart = 0
            intEnd = 0

            If cboIngredient3.Text <> "-none-" And (cboIngredient3.Enabled = True Or cmdLock3.Text = "X") Then

                Dim l3s1, l3s2, l3s3, l3s4 As Integer

                intPos = InStr(AlchemyFile, Mid(cboIngredient3.Text, InStr(cboIngredient3.Text, ")") + 1))
                intStart = InStr(intPos, AlchemyFile, "1st")
                l3s1 = InStr(intStart + 5, AlchemyFile, Chr(13))

                strList(3, 1) = Mid(AlchemyFile, intStart + 5, l3s1 - (intStart + 5))

                intPos = InStr(AlchemyFile, Mid(cboIngredient3.Text, InStr(cboIngredient3.Text, ")") + 1))
                intStart = InStr(intPos, AlchemyFile, "2nd")
                l3s2 = InStr(intStart + 5, AlchemyFile, Chr(13))

                strList(3, 2) = Mid(AlchemyFile, intStart + 5, l3s2 - (intStart + 5))

                intPos = InStr(AlchemyFile, Mid(cboIngredient3.Text, InStr(cboIngredient3.Text, ")") + 1))
                intStart = InStr(intPos, AlchemyFile, "3rd")
                l3s3 = InStr(intStart + 5, AlchemyFile, Chr(13))

                strList(3, 3) = Mid(AlchemyFile, intStart + 5, l3s3 - (intStart + 5))

                intPos = InStr(AlchemyFile, Mid(cboIngredient3.Text, InStr(cboIngredient3.Text, ")") + 1))
                intStart = InStr(intPos, AlchemyFile, "4th")
                l3s4 = InStr(intStart + 5, AlchemyFile, Chr(13))

                strList(3, 4) = Mid(AlchemyFile, intStart + 5, l3s4 - (intStart + 5))

            End If

            intPos = 0
            intStart = 0
            intEnd = 0

            If cboIngredient4.Text <> "-none-" And (cboIngredient4.Enabled = True Or cmdLock4.Text = "X") Then

                Dim l4s1, l4s2, l4s3, l4s4 As Integer

                intPos = InStr(AlchemyFile, Mid(cboIngredient4.Text, InStr(cboIngredient4.Text, ")") + 1))
                intStart = InStr(intPos, AlchemyFile, "1st")
                l4s1 = InStr(intStart + 5, AlchemyFile, Chr(13))

                strList(4, 1) = Mid(AlchemyFile, intStart + 5, l4s1 - (intStart + 5))

                intPos = InStr(AlchemyFile, Mid(cboIngredient4.Text, InStr(cboIngredient4.Text, ")") + 1))
                intStart = InStr(intPos, AlchemyFile, "2nd")
                l4s2 = InStr(intStart + 5, AlchemyFile, Chr(13))

                strList(4, 2) = Mid(AlchemyFile, intStart + 5, l4s2 - (intStart + 5))

                intPos = InStr(AlchemyFile, Mid(cboIngredient4.Text, InStr(cboIngredient4.Text, ")") + 1))
                intStart = InStr(intPos, AlchemyFile, "3rd")
                l4s3 = InStr(intStart + 5, AlchemyFile, Chr(13))

                strList(4, 3) = Mid(AlchemyFile, intStart + 5, l4s3 - (intStart + 5))

                intPos = InStr(AlchemyFile, Mid(cboIngredient4.Text, InStr(cboIngredient4.Text, ")") + 1))
                intStart = InStr(intPos, AlchemyFile, "4th")
                l4s4 = InStr(intStart + 5, AlchemyFile, Chr(13))

                strList(4, 4) = Mid(AlchemyFile, intStart + 5, l4s4 - (intStart + 5))


            End If


            ' i (2 to 4) is the ingredient compared against and j (1 to 4) the source ingredient.
            ' intEachLevel walks i's effects and intEffect walks j's effects. Example at level 2
            ' with ingredients 1 and 2: ingredient 1's first two effects are checked against
            ' ingredient 2's first two, and each matching text is listed once.
            For i = 2 To 4
                For j = 1 To 4

                    Dim intEachLevel As Integer

                    For intEachLevel = 1 To intLevel

                        ' Runs the comparison only when combo j has a choice other than "-none-".
                        ' The last part of this test reads cboIngredient3.Text.
                        If (cboIngredient1.Text <> "-none-" And j = 1 Or cboIngredient2.Text <> "-none-" And j = 2 Or cboIngredient3.Text <> "-none-" And j = 3 Or cboIngredient3.Text <> "-none-" And j = 4) Then

                            For intEffect = 1 To 4

                                ' i and intEachLevel are For counters that the blocks below may
                                ' overwrite. They are saved here and put back after the comparison
                                ' so the outer loops resume from their own values.
                                intSavedI = i
                                intSavedEachLevel = intEachLevel

                                ' An ingredient is not compared with itself: i moves on to the
                                ' next ingredient. When both are 4, control jumps to the j loop's
                                ' Next.
                                If j = i Then
                                    If i = 4 Then
                                        GoTo NextComboBox
                                    End If
                                    i = i + 1
                                End If

                                'Mark the CBO that calls the method as having the focus
                                'making that CBO the One that will be given the browse
                                'priority. Look even further back. The CBO that LastHasFocus
                                'woill be the one that was last called to alter the results
                                'list. Override even that old CBO if the CBO.HasFocus is a
                                'subordinate CBO (to what?).
                                If chkBrowse.Checked = True And (j = 1 And strHasFocus = "cboIngredient1" Or j = 2 And strHasFocus = "cboIngredient2" Or j = 3 And strHasFocus = "cboIngredient3" Or j = 4 And strHasFocus = "cboIngredient4") Then
                                    ' Pointing i at j and intEachLevel at intEffect makes the test
                                    ' below compare the effect with itself. Each effect of the
                                    ' combo that called Make is then listed up to the chosen
                                    ' level.
                                    i = j
                                    intEachLevel = intEffect
                                End If

                                ' The duplicate check is a substring search in the result text, so
                                ' a text already contained in the result is not added again.
                                ' intEffect must also be within the chosen level.
                                If strList(j, intEffect) = strList(i, intEachLevel) And InStr(txtResult.Text, strList(i, intEachLevel)) = 0 And intLevel >= intEffect Then
                                    txtResult.Text += strList(i, intEachLevel) & vbCrLf
                                End If


                                i = intSavedI
                                intEachLevel = intSavedEachLevel

                            Next

                        End If

                    Next

' Target of the GoTo above. It lands on the j loop's Next and skips the remaining effect and level
' loops for this j.
NextComboBox:
                Next

            Next

        End If

    End Sub


    ''' <summary>
    ''' Shows the program folder, where the help file is expected.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click

        Dim strHelp As String

        strHelp = "See the Readme file in this folder for help:" & Chr(13) & Chr(10) & AppPath()

        MsgBox(strHelp)

    End Sub

    ''' <summary>
    ''' Records this combo for browse mode and opens combo 2 unless it is locked. A "-none-" choice
    ''' resets and disables combos 2 to 4. It then recalculates.
    ''' </summary>
    Private Sub cboIngredient1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIngredient1.SelectedIndexChanged

        If bolFormLoaded = True Then
            strHasFocus = "cboIngredient1"
        End If

        If cmdLock2.Text <> "X" Then
            cboIngredient2.Enabled = True
        End If

        ' Browse mode becomes available once a first ingredient has been chosen.
        chkBrowse.Enabled = True

        'Only reset the lower ComboBoxes if -none- is selected
        If cboIngredient1.Text = "-none-" Then
            cboIngredient2.Text = "-none-"
            cboIngredient2.Enabled = False
            cboIngredient3.Text = "-none-"
            cboIngredient3.Enabled = False
            cboIngredient4.Text = "-none-"
            cboIngredient4.Enabled = False
        End If

        Make()

        ' Cleared after Make so later calls from the level or browse handlers do not treat this
        ' combo as the browsed one.
        strHasFocus = ""

    End Sub

    ''' <summary>
    ''' Same steps as combo 1 one level down: opens combo 3 unless it is locked, and resets combos 3
    ''' and 4 on "-none-".
    ''' </summary>
    Private Sub cboIngredient2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIngredient2.SelectedIndexChanged

        If bolFormLoaded = True Then
            strHasFocus = "cboIngredient2"
        End If

        If cmdLock3.Text <> "X" Then
            cboIngredient3.Enabled = True
        End If

        'Only reset the lower ComboBoxes if -none- is selected
        If cboIngredient2.Text = "-none-" Then
            cboIngredient3.Text = "-none-"
            cboIngredient3.Enabled = False
            cboIngredient4.Text = "-none-"
            cboIngredient4.Enabled = False
        End If

        Make()

        strHasFocus = ""

    End Sub

    ''' <summary>
    ''' Opens combo 4 unless it is locked, and resets it when "-none-" is chosen here.
    ''' </summary>
    Private Sub cboIngredient3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIngredient3.SelectedIndexChanged

        If bolFormLoaded = True Then
            strHasFocus = "cboIngredient3"
        End If

        If cmdLock4.Text <> "X" Then
            cboIngredient4.Enabled = True
        End If

        'Only reset the lower ComboBoxes if -none- is selected
        If cboIngredient3.Text = "-none-" Then
            cboIngredient4.Text = "-none-"
            cboIngredient4.Enabled = False
        End If


        Make()

        strHasFocus = ""

    End Sub

    ''' <summary>
    ''' The last combo has no combo below it, so it only records itself for browse mode and
    ''' recalculates.
    ''' </summary>
    Private Sub cboIngredient4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIngredient4.SelectedIndexChanged

        If bolFormLoaded = True Then
            strHasFocus = "cboIngredient4"
        End If

        Make()

        strHasFocus = ""

    End Sub

    ''' <summary>
    ''' Turning All Ingredients on disables both effect lists and both radio buttons, so
    ''' CompileIngredients searches with "*". Turning it off re-enables them and focuses the list of
    ''' whichever effect type is checked. Both paths clear the result and rebuild the ingredient
    ''' list.
    ''' </summary>
    Private Sub chkAllIngredients_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllIngredients.CheckedChanged

        If chkAllIngredients.Checked = True Then
            cboPotion.Enabled = False
            cboPoison.Enabled = False
            radPotion.Enabled = False
            radPoison.Enabled = False
            txtResult.Text = ""
            cboIngredient1.Focus()

        Else
            cboPotion.Enabled = True
            cboPoison.Enabled = True
            radPotion.Enabled = True
            radPoison.Enabled = True
            txtResult.Text = ""

            If radPotion.Checked = True Then
                cboPotion.Focus()
            Else
                cboPoison.Focus()
            End If

        End If

        CompileIngredients()

    End Sub

    ''' <summary>
    ''' A new level changes which effects Make compares, so the result is rebuilt.
    ''' </summary>
    Private Sub cboLevel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLevel.SelectedIndexChanged

        Make()

    End Sub

    ''' <summary>
    ''' Turning browse on focuses the first unlocked ingredient combo, using the same order as
    ''' FillCbo.
    ''' </summary>
    Private Sub chkBrowse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBrowse.CheckedChanged

        If chkBrowse.Checked = True Then
            If cmdLock1.Text <> "X" Then
                cboIngredient1.Focus()
            End If
            If cmdLock1.Text = "X" And cmdLock2.Text <> "X" Then
                cboIngredient2.Focus()
            End If
            If cmdLock1.Text = "X" And cmdLock2.Text = "X" And cmdLock3.Text <> "X" Then
                cboIngredient3.Focus()
            End If
            If cmdLock1.Text = "X" And cmdLock2.Text = "X" And cmdLock3.Text = "X" And cmdLock4.Text <> "X" Then
                cboIngredient4.Focus()
            End If
        Else

            ' Leaving browse mode sets the level back to 4, refocuses the active effect list, or
            ' combo 1 in All Ingredients mode, and recalculates without a browsed combo.
            cboLevel.Text = 4

            If radPotion.Checked = True And radPotion.Enabled = True Then
                cboPotion.Focus()
            Else
                If radPoison.Checked = True And radPoison.Enabled = True Then
                    cboPoison.Focus()
                Else
                    If chkAllIngredients.Checked = True Then
                        cboIngredient1.Focus()
                    End If
                End If
            End If

            Make()

        End If

    End Sub


    ''' <summary>
    ''' The lock state is the button's Text: "X" when locked, empty when not. A combo can be locked
    ''' only while it is enabled and not on "-none-". Locking disables the combo so FillCbo and the
    ''' handlers leave its choice alone.
    ''' </summary>
    Private Sub cmdLock1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock1.Click

        If cboIngredient1.Enabled = False And cmdLock1.Text = "" Then
            MsgBox("Cannot lock ingredient if it is not enabled.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        'Make sure that cmdLock1 has "X" for true
        If cmdLock1.Text = "" Then

            'Make sure that cmdLock1 only gets set to true if there is not a "-" selected
            If cboIngredient1.Text <> "-none-" Then
                cmdLock1.Text = "X"

                'If the ingredient is locked, we do not want it to change because the user
                'no longer has control to change it.
                cboIngredient1.Enabled = False
            Else
                MsgBox("Cannot lock ingredient if ""-none-"" is selected.", MsgBoxStyle.Critical)
            End If
        Else
            cmdLock1.Text = ""
            ' Unlocking combo 1 enables it again only when an effect has been chosen or All
            ' Ingredients is ticked. Otherwise it stays disabled.
            If radPotion.Checked = True And cboPotion.Text <> "[Choose Effect]" Then
                cboIngredient1.Enabled = True
            Else
                If radPoison.Checked = True And cboPoison.Text <> "[Choose Effect]" Then
                    cboIngredient1.Enabled = True
                Else
                    If chkAllIngredients.Checked = True Then
                        cboIngredient1.Enabled = True
                    End If
                End If
            End If


        End If

    End Sub

    ''' <summary>
    ''' Same lock rules as combo 1, except that unlocking always enables the combo again.
    ''' </summary>
    Private Sub cmdLock2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock2.Click

        If cboIngredient2.Enabled = False And cmdLock2.Text = "" Then
            MsgBox("Cannot lock ingredient if it is not enabled.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        'Make sure that cmdLock2 has "X" for true
        If cmdLock2.Text = "" Then

            'Make sure that cmdLock2 only gets set to true if there is not a "-" selected
            If cboIngredient2.Text <> "-none-" Then
                cmdLock2.Text = "X"

                'If the ingredient is locked, we do not want it to change because the user
                'no longer has control to change it.
                cboIngredient2.Enabled = False
            Else
                MsgBox("Cannot lock ingredient if ""-none-"" is selected.", MsgBoxStyle.Critical)
            End If
        Else
            cmdLock2.Text = ""
            cboIngredient2.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' Same lock rules as combo 2: "X" locks and disables the combo, and unlocking enables it.
    ''' </summary>
    Private Sub cmdLock3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock3.Click

        If cboIngredient3.Enabled = False And cmdLock3.Text = "" Then
            MsgBox("Cannot lock ingredient if it is not enabled.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        'Make sure that cmdLock3 has "X" for true
        If cmdLock3.Text = "" Then

            'Make sure that cmdLock3 only gets set to true if there is not a "-" selected
            If cboIngredient3.Text <> "-none-" Then
                cmdLock3.Text = "X"

                'If the ingredient is locked, we do not want it to change because the user
                'no longer has control to change it.
                cboIngredient3.Enabled = False
            Else
                MsgBox("Cannot lock ingredient if ""-none-"" is selected.", MsgBoxStyle.Critical)
            End If
        Else
            cmdLock3.Text = ""
            cboIngredient3.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Same lock rules as combo 2, applied to the last ingredient combo.
    ''' </summary>
    Private Sub cmdLock4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock4.Click

        If cboIngredient4.Enabled = False And cmdLock4.Text = "" Then
            MsgBox("Cannot lock ingredient if it is not enabled.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        'Make sure that cmdLock4 has "X" for true
        If cmdLock4.Text = "" Then

            'Make sure that cmdLock4 only gets set to true if there is not a "-" selected
            If cboIngredient4.Text <> "-none-" Then
                cmdLock4.Text = "X"

                'If the ingredient is locked, we do not want it to change because the user
                'no longer has control to change it.
                cboIngredient4.Enabled = False
            Else
                MsgBox("Cannot lock ingredient if ""-none-"" is selected.", MsgBoxStyle.Critical)
            End If
        Else
            cmdLock4.Text = ""
            cboIngredient4.Enabled = True
        End If

    End Sub
End Class
