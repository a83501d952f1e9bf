''' <summary>J1, J2: the first start behind the licence dialog.</summary>
Module StartTests
    <Test>
    Sub J01_FirstStartAcceptsLicenceAndShowsOptionsOnce()
        StartEditor()
        Equal("1", Setting("Boot", "EULA_Acc"), "EULA_Acc")
        Equal("EN", Setting("Boot", "Language"), "Language")
        Equal("Untitled – SELRINO Text File Editor", F1.Text, "title")
        Check(Messages.Any(Function(m) m.StartsWith("Options|")), "the one-time Options dialog appeared")
    End Sub
End Module
