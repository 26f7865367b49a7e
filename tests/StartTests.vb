''' <summary>
''' Checks the program's start-up: the key entry screen that appears when no key is stored, the way
''' it refuses keys, and the database settings screen. Registry values are set through Set_REG in
''' each case, after the base class has rebuilt gks_test. The last test stores a database name that
''' does not exist and checks that another screen then reports it.
''' </summary>
Public Class StartTests
    Inherits TestDb

    <Fact>
    Public Sub WithNoKeyTheKeyEntryComesFirstAndItsCloseEndsTheMenu()
        Set_REG("Zendavel", "GKSPass", "")
        Set_REG("Zendavel", "GKSDate", "")
        Dim keyEntry As Form = Nothing
        ' A timer can fire only while a message loop runs, so it clicks 終了 on the key entry while
        ' that form is open during menu.Show.
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   keyEntry = Application.OpenForms.OfType(Of GKS0000)().FirstOrDefault()
                                   If keyEntry IsNot Nothing Then CType(keyEntry.Controls.Find("終了", True)(0), Button).PerformClick()
                               End Sub
        timer.Start()
        Dim menu As New GKS0010
        menu.Show()
        timer.Stop()
        Assert.NotNull(keyEntry)
        Assert.True(menu.IsDisposed)
        Assert.NotEqual(0, cMenuKbn)
    End Sub

    <Fact>
    Public Sub AnEmptyOrWrongKeyIsRefusedAndNothingIsStored()
        Set_REG("Zendavel", "GKSPass", "")
        cMenuKbn = 1
        Using keyEntry As New GKS0000
            Assert.Equal("Keyを入力してください。", keyEntry.Register("  "))
            Assert.Equal("Keyが正しくありません。", keyEntry.Register("0000-0000-0000-0000"))
        End Using
        ' Neither refusal writes a key to the registry or changes cMenuKbn.
        Assert.Equal("", Get_REG("Zendavel", "GKSPass"))
        Assert.Equal(1, cMenuKbn)
    End Sub

    <Fact>
    Public Sub SettingsAreKeptAndEveryScreenConnectsWithThem()
        Using regset As New GKSRegset
            regset.LoadData()
            Assert.Equal("gks_test", regset.Fields(1).Text)
            regset.Fields(1).Text = "gks_missing"
            regset.Save()
        End Using
        Using regset As New GKSRegset
            regset.LoadData()
            Assert.Equal({"localhost", "gks_missing", "gks", "gks"}, regset.Fields.Select(Function(f) f.Text))
        End Using
        Using kihon As New GKS0800
            ' Loading this screen reports the stored database name, so the saved setting is the
            ' one it tries to connect with.
            Assert.Contains("gks_missing", kihon.LoadData())
        End Using
    End Sub
End Class
