' Each test drives the real form, shown, through its controls, on the shipped Alchemy.ini.
' All tests stay in this one class, so they run one after another.
Public Class FormTests

    ''' <summary>
    ''' Joins the items in list order, so one assertion checks both the contents and the order of a
    ''' box; it throws if any item is not a String.
    ''' </summary>
    Private Shared Function Items(ByVal cbo As ComboBox) As String
        Return String.Join(",", cbo.Items.Cast(Of String)())
    End Function

    ''' <summary>
    ''' Returns the result lines sorted and comma-joined, so assertions do not depend on the order
    ''' the form writes effects in. An empty result box gives "".
    ''' </summary>
    Private Shared Function Results(ByVal f As AlchemyCalc.frmAlchemyCalc) As String
        ' RemoveEmptyEntries drops the blank entry a trailing or doubled CRLF would leave, so it
        ' never shows up as an empty effect.
        Dim lines() As String = f.txtResult.Text.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Array.Sort(lines)
        Return String.Join(",", lines)
    End Function

    <Fact>
    Public Sub StartOpensWithPotionAndReadsIngredients()
        Using f As New AlchemyCalc.frmAlchemyCalc
            f.Show()
            Assert.True(f.radPotion.Checked)
            Assert.True(f.cboPotion.Visible)
            Assert.False(f.cboPoison.Visible)
            Assert.Equal("[Choose Effect]", f.cboPotion.Text)
            ' Ingredient names in the loaded text start with "*" and end with CRLF, which is the
            ' same layout the later tests build by hand.
            Assert.Contains("*Pale Lichen" & vbCrLf, f.AlchemyFile)
        End Using
    End Sub

    <Fact>
    Public Sub PoisonShowsPoisonEffectsAndPotionBringsThemBack()
        Using f As New AlchemyCalc.frmAlchemyCalc
            f.Show()
            f.radPoison.Checked = True
            Assert.True(f.cboPoison.Visible)
            Assert.False(f.cboPotion.Visible)
            Assert.Equal("[Choose Effect]", f.cboPoison.Text)
            f.radPotion.Checked = True
            Assert.True(f.cboPotion.Visible)
            Assert.False(f.cboPoison.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAnEffectListsTheIngredientsThatGiveIt()
        Using f As New AlchemyCalc.frmAlchemyCalc
            f.Show()
            f.cboPotion.SelectedItem = "Calm Mind"
            ' While an effect is chosen, each ingredient shows with a number in parentheses before
            ' its name; the first item of every list is "-none-".
            Assert.Equal("-none-,(4)Glimmerroot,(2)Duskcap,(4)Thornberry,(1)Pale Lichen", Items(f.cboIngredient4))
            Assert.True(f.cboIngredient1.Enabled)
            ' At this point only the first box is open; the others stay disabled until the box
            ' above them has a choice.
            Assert.False(f.cboIngredient2.Enabled Or f.cboIngredient3.Enabled Or f.cboIngredient4.Enabled)
            ' A file whose last line, an effect, has no line break after it.
            f.AlchemyFile = Left(f.AlchemyFile, Len(f.AlchemyFile) - 3)
            ' Choosing a new effect rebuilds the lists from the trimmed AlchemyFile, so the last
            ' effect must still be read when it has no CRLF after it.
            f.cboPotion.SelectedItem = "Mend Wounds"
            Assert.Equal("-none-,(1)Glimmerroot,(3)Frostpetal,(2)Saltmoss", Items(f.cboIngredient1))
        End Using
    End Sub

    <Fact>
    Public Sub AllIngredientsListsEveryIngredientUntilUnticked()
        Using f As New AlchemyCalc.frmAlchemyCalc
            f.Show()
            ' In this mode the names carry no number prefix, and the effect box is locked until
            ' the tick is cleared.
            f.chkAllIngredients.Checked = True
            Assert.Equal("-none-,Glimmerroot,Bogwort,Emberseed,Frostpetal,Duskcap,Ravenquill,Saltmoss,Thornberry,Cinderleaf,Pale Lichen", Items(f.cboIngredient1))
            Assert.False(f.cboPotion.Enabled)
            f.chkAllIngredients.Checked = False
            Assert.True(f.cboPotion.Enabled)
            ' An ingredient added after the last one that gives Damage Willpower.
            f.AlchemyFile &= "Moonmoss" & vbCrLf & "1st: Calm Mind" & vbCrLf & "2nd: Chill Bones" & vbCrLf & "3rd: Swift Feet" & vbCrLf & "4th: Sour Stomach" & vbCrLf & "*"
            ' Ticking again re-reads AlchemyFile, so Moonmoss appears after the last ingredient
            ' even though the text now ends in a bare "*".
            f.chkAllIngredients.Checked = True
            Assert.EndsWith(",Cinderleaf,Pale Lichen,Moonmoss", Items(f.cboIngredient1))
        End Using
    End Sub

    <Fact>
    Public Sub CombiningListsTheSharedEffectsAndNoneResetsTheBoxesBelow()
        Using f As New AlchemyCalc.frmAlchemyCalc
            f.Show()
            f.cboPotion.SelectedItem = "Calm Mind"
            f.cboIngredient1.SelectedItem = "(2)Duskcap"
            Assert.True(f.cboIngredient2.Enabled)
            f.cboIngredient2.SelectedItem = "(4)Thornberry"
            Assert.Equal("Calm Mind,Sour Stomach,Swift Feet", Results(f))
            ' Setting the top box back to "-none-" resets the box below it, disables it and clears
            ' the results.
            f.cboIngredient1.SelectedItem = "-none-"
            Assert.Equal("-none-", f.cboIngredient2.Text)
            Assert.False(f.cboIngredient2.Enabled)
            Assert.Equal("", Results(f))
        End Using
    End Sub

    <Fact>
    Public Sub CombiningComparesEveryPairOfBoxes()
        Using f As New AlchemyCalc.frmAlchemyCalc
            f.Show()
            ' Stonewort ends with "wort", as Bogwort does less its first three characters.
            f.AlchemyFile = "*Stonewort" & vbCrLf & "1st: Swift Feet" & vbCrLf & "2nd: Night Sight" & vbCrLf & "3rd: Mend Wounds" & vbCrLf & "4th: Warm Blood" & vbCrLf & f.AlchemyFile
            ' All-ingredients mode lets Stonewort and Bogwort be chosen by their bare names.
            f.chkAllIngredients.Checked = True
            f.cboIngredient1.SelectedItem = "Duskcap"
            f.cboIngredient2.SelectedItem = "Bogwort"
            f.cboIngredient3.SelectedItem = "Pale Lichen"
            ' Calm Mind is the only effect shown for these three ingredients, and it is still the
            ' only one at level 2 and after the level goes back to 4.
            Assert.Equal("Calm Mind", Results(f))
            f.cboLevel.SelectedItem = "2"
            Assert.Equal("Calm Mind", Results(f))
            f.cboLevel.SelectedItem = "4"
            ' With a fourth ingredient, the result becomes the sorted union of the four effects
            ' listed here.
            f.cboIngredient4.SelectedItem = "Thornberry"
            Assert.Equal("Blurred Vision,Calm Mind,Sour Stomach,Swift Feet", Results(f))
        End Using
    End Sub

    <Fact>
    Public Sub LevelKeepsTheEffectsAmongTheFirstOfBoth()
        Using f As New AlchemyCalc.frmAlchemyCalc
            f.Show()
            f.cboPotion.SelectedItem = "Calm Mind"
            f.cboIngredient1.SelectedItem = "(2)Duskcap"
            f.cboIngredient2.SelectedItem = "(4)Thornberry"
            ' Calm Mind carries (2) on Duskcap but (4) on Thornberry, so level 2 drops it and
            ' leaves Sour Stomach; at level 1 no effect remains.
            f.cboLevel.SelectedItem = "2"
            Assert.Equal("Sour Stomach", Results(f))
            f.cboLevel.SelectedItem = "1"
            Assert.Equal("", Results(f))
        End Using
    End Sub

    <Fact>
    Public Sub BrowseListsTheChosenIngredientsOwnEffects()
        Using f As New AlchemyCalc.frmAlchemyCalc
            f.Show()
            f.cboPotion.SelectedItem = "Calm Mind"
            f.cboIngredient1.SelectedItem = "(2)Duskcap"
            Assert.True(f.chkBrowse.Enabled)
            f.cboLevel.SelectedItem = "2"
            ' With browse on, the results list effects of the chosen ingredient alone, trimmed to
            ' the level in force, here 2.
            f.chkBrowse.Checked = True
            f.cboIngredient1.SelectedItem = "(4)Thornberry"
            Assert.Equal("Sour Stomach,Swift Feet", Results(f))
            ' Clearing browse puts the level back to "4" and empties the results.
            f.chkBrowse.Checked = False
            Assert.Equal("4", f.cboLevel.Text)
            Assert.Equal("", Results(f))
        End Using
    End Sub

    <Fact>
    Public Sub LockedIngredientStaysWhenAnotherEffectIsChosen()
        Using f As New AlchemyCalc.frmAlchemyCalc
            f.Show()
            f.cboPotion.SelectedItem = "Calm Mind"
            f.cboIngredient1.SelectedItem = "(2)Duskcap"
            ' The lock button toggles: its text becomes "X" and its box is disabled, and a second
            ' click clears the text and enables the box again.
            f.cmdLock1.PerformClick()
            Assert.Equal("X", f.cmdLock1.Text)
            Assert.False(f.cboIngredient1.Enabled)
            ' A locked box keeps its selection across a new effect, and the next box then lists
            ' ingredients for the new effect with their own numbers.
            f.cboPotion.SelectedItem = "Swift Feet"
            Assert.Equal("(2)Duskcap", f.cboIngredient1.Text)
            Assert.True(f.cboIngredient2.Enabled)
            Assert.Equal("-none-,(3)Duskcap,(1)Thornberry", Items(f.cboIngredient2))
            f.cboIngredient2.SelectedItem = "(1)Thornberry"
            Assert.Equal("Calm Mind,Sour Stomach,Swift Feet", Results(f))
            f.cmdLock1.PerformClick()
            Assert.Equal("", f.cmdLock1.Text)
            Assert.True(f.cboIngredient1.Enabled)
        End Using
    End Sub

End Class
