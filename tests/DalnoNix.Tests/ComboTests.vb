Imports DalnoNix.BS.Framework.WindowUI.Controls
Imports DalnoNix.SuperContextMenu

Public Class ComboTests
    Private Shared Function Field(Of T)(combo As BSComboBox, name As String) As T
        Return CType(GetType(BSComboBox).GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(combo), T)
    End Function

    Private Shared Function Texts(list As BSComboBoxList) As String()
        Return Enumerable.Range(0, list.Controls.OfType(Of BSButtonIcoAndTxt).Count()).Select(Function(i) Find(Of BSButtonIcoAndTxt)(list, "BSButtonIcoAndTxt" & i).BSText).ToArray()
    End Function

    <Fact>
    Public Sub OpensBelowPicksAndOpensAgainAfterClosingWithoutPick()
        Dim combo As New BSComboBox With {.Location = New Point(20, 20), .Width = 200}
        OnForm(Sub(f)
                   combo.AddItme("b")
                   combo.AddItme("c")
                   combo.AddItmeMax("a")
                   ClickAt(combo)
                   Dim pop = Field(Of PoperContainer)(combo, "m_PoperContainer")
                   Dim list = Field(Of BSComboBoxList)(combo, "m_BSComboBoxList")
                   Assert.True(pop.Visible)
                   Dim corner As Point = combo.PointToScreen(Point.Empty)
                   Assert.Equal(New Point(corner.X + 2, corner.Y + combo.Height), pop.Location)
                   Assert.Equal({"a", "b", "c"}, Texts(list))
                   Dim changed As String = Nothing
                   AddHandler combo.BSTextChanged, Sub() changed = combo.Text
                   ClickAt(Find(Of BSButtonIcoAndTxt)(list, "BSButtonIcoAndTxt1"))
                   Assert.Equal("b", combo.Text)
                   Assert.Equal("b", changed)
                   Assert.False(pop.Visible)

                   ClickAt(combo)
                   pop = Field(Of PoperContainer)(combo, "m_PoperContainer")
                   pop.Close()
                   Pump()
                   ClickAt(combo)
                   Assert.NotSame(pop, Field(Of PoperContainer)(combo, "m_PoperContainer"))
                   pop = Field(Of PoperContainer)(combo, "m_PoperContainer")
                   Assert.True(pop.Visible)
                   pop.Close()
                   Pump()

                   combo.Clear()
                   ClickAt(combo)
                   Assert.Same(pop, Field(Of PoperContainer)(combo, "m_PoperContainer"))
                   combo.AddItme("d")
                   combo.Enabled = False
                   ClickAt(combo)
                   Assert.Same(pop, Field(Of PoperContainer)(combo, "m_PoperContainer"))
               End Sub, combo)
    End Sub

    <Fact>
    Public Sub SortsAndSearchFocusesTheMatch()
        Dim combo As New BSComboBox With {.BSShowSearch = True, .BSPaiXu = True}
        OnForm(Sub(f)
                   combo.AddItme({"pear", "apple", "plum"})
                   ClickAt(combo)
                   Dim list = Field(Of BSComboBoxList)(combo, "m_BSComboBoxList")
                   Assert.Equal({"apple", "pear", "plum"}, Texts(list))
                   Dim search = Find(Of TextBox)(list, "BSTextBoxSearch")
                   search.Text = "pe"
                   Raise(search, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
                   Pump()
                   Assert.True(Find(Of BSButtonIcoAndTxt)(list, "BSButtonIcoAndTxt1").Focused)
                   Field(Of PoperContainer)(combo, "m_PoperContainer").Close()
               End Sub, combo)
    End Sub
End Class
