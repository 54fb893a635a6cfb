''' <summary>Port search, connect and disconnect against the stand-ins for WMI, kernel32 and the unit.</summary>
Public Class PortTests

    <Fact>
    Public Sub PortSearchListsTheUnitsPortsAndSelectsTheLast()
        Dim main As Form = Started()
        ' The variable is set after start-up, so the listed ports come from the search at the
        ' click, in the order given.
        Environment.SetEnvironmentVariable("UNIT_STUB_PORTS", "COM3,COM7")
        Try
            Click(main, "ポート選択PToolStripMenuItem")
            Dim ports As ListBox = Part(main, "ListBox2")
            Assert.Equal({"COM3", "COM7"}, ports.Items.Cast(Of String)().ToArray())
            ' The last port found, COM7, becomes the selection.
            Assert.Equal("COM7", ports.Text)
            Assert.True(Part(main, "接続").Enabled)
            Assert.True(Part(main, "接続ToolStripMenuItem").Enabled)
        Finally
            ' Cleared in Finally, so later tests see the default port list even if an assertion
            ' fails.
            Environment.SetEnvironmentVariable("UNIT_STUB_PORTS", Nothing)
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub ConnectNamesTheUnitAndEnablesItsButtons()
        Dim main As Form = Started()
        Try
            ' A port search comes first; without a selected port, connecting only asks for one, as
            ' ConnectWithoutAPortAsksForOne shows.
            Click(main, "ポート検索")
            Click(main, "接続ToolStripMenuItem")
            Assert.Equal("接続中", Part(main, "LabelSTATUS").Text)
            Assert.Equal("e-BREAKER PCX", Part(main, "MODEL").Text)
            Assert.Equal("切断", Part(main, "接続").Text)
            ' Both the toolbar buttons and their matching menu items must be enabled.
            For Each name As String In {"読込", "書込", "照合", "本体設定", "加速設定", "読込ToolStripMenuItem", "書込ToolStripMenuItem", "照合ToolStripMenuItem", "本体設定ToolStripMenuItem", "加速設定ToolStripMenuItem"}
                Assert.True(Part(main, name).Enabled, name)
            Next
        Finally
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub AnotherModelIsRefused()
        Dim main As Form = Started()
        ' A different unit ID makes the connect attempt meet another model.
        Environment.SetEnvironmentVariable("UNIT_STUB_ID", "CX1002")
        Try
            Using answers As New Answers()
                Click(main, "ポート検索")
                Click(main, "接続")
                Assert.True(answers.Has("本体と接続できません" & vbLf & "機種違い"))
                Assert.Equal("未接続", Part(main, "LabelSTATUS").Text)
                Assert.False(Part(main, "読込").Enabled)
                ' The refused unit's port was let go, so the right unit on it connects.
                Environment.SetEnvironmentVariable("UNIT_STUB_ID", Nothing)
                Click(main, "接続")
                Assert.Equal("接続中", Part(main, "LabelSTATUS").Text)
            End Using
        Finally
            ' Cleared again here in case an assertion failed before the reset inside the Using
            ' block.
            Environment.SetEnvironmentVariable("UNIT_STUB_ID", Nothing)
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub ConnectWithoutAPortAsksForOne()
        Dim main As Form = Started()
        Try
            Using answers As New Answers()
                ' The handler is called directly with no port search, so no port is chosen, and
                ' exactly one message is expected.
                Run(main, "接続_Click", main, EventArgs.Empty)
                Assert.Equal({": COMポート番号が入力されていません。"}, answers.Shown.ToArray())
            End Using
            Assert.Equal("未接続", Part(main, "LabelSTATUS").Text)
        Finally
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub DisconnectClosesThePortAndDisablesTheButtons()
        Dim main As Form = Connected()
        Try
            ' The handle is read before disconnecting, so it can be tried again afterwards.
            Dim handle As Integer = Part(main, "hComm")
            Click(main, "接続")
            Assert.Equal("未接続", Part(main, "LabelSTATUS").Text)
            Assert.Equal("接続", Part(main, "接続").Text)
            Assert.False(Part(main, "読込").Enabled)
            ' Disconnecting also empties ListBox2, so connecting needs a new port search.
            Assert.False(Part(main, "接続").Enabled)
            Assert.Equal(0, Part(main, "ListBox2").Items.Count)
            ' The handle is closed: the port no longer takes a command.
            Dim kernel32 As Type = GetType(eBREAKER_PCX_DAT.Form1).Assembly.GetType("eBREAKER_PCX_DAT.Kernel32")
            ' CloseHandle on the handle the disconnect already closed is expected to return False.
            Assert.False(kernel32.GetMethod("CloseHandle").Invoke(Nothing, {handle}))
        Finally
            Finish(main)
        End Try
    End Sub
End Class
