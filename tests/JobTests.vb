Public Class JobTests

    <Fact>
    Public Sub Login_enables_the_menus_of_the_powers_and_refuses_a_wrong_password()
        Run(Sub()
                Login("demo", "wrong")
                Assert.Contains(belrefen._LANGDATA("FORM_LOGIN_MSG_1"), Messages)
                Assert.False(F.main_win.ToolStripMenuItem_POS.Enabled)
                Login("demo", "demo")
                For Each item In {F.main_win.ToolStripMenuItem_sys, F.main_win.ToolStripMenuItem_member, F.main_win.ToolStripMenuItem_cust,
                                  F.main_win.ToolStripMenuItem_goods, F.main_win.ToolStripMenuItem_POS, F.main_win.ToolStripMenuItem_ALLREPORT}
                    Assert.True(item.Enabled, item.Name)
                Next
                Assert.True(F.main_win.ToolStripMenuItem_logout.Enabled)
            End Sub)
    End Sub

End Class
