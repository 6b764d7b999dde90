''' <summary>
''' Tests Module1.Main by running it on scripted console input and checking what it prints. Each run
''' gives a sign-up name and password, then a log-in name and password.
''' </summary>
Public Class Module1Tests

    ' Runs Main as the program does, on made input, and returns what it printed.
    Private Shared Function Run(ParamArray lines() As String) As String
        Dim output As New StringWriter()
        ' The input lines are joined with line feeds and a final one is added, so the last line
        ' also ends with a newline.
        Console.SetIn(New StringReader(String.Join(vbLf, lines) & vbLf))
        Console.SetOut(output)
        Module1.Main()
        Return output.ToString()
    End Function

    <Fact>
    Public Sub SignUpEchoesNameAndPassword()
        Dim output = Run("bob", "pw", "bob", "pw")
        Assert.Contains("Name set to bob. Enter your password.", output)
        Assert.Contains("Name: bob  Password: pw.", output)
    End Sub

    <Theory>
    <InlineData("bob", "pw", "Password Accepted. Access Granted.", True)>
    <InlineData("eve", "pw", "Name Declined. Restart Required.", False)>
    <InlineData("bob", "no", "Password Declined. Restart Required.", False)>
    Public Sub LogInChecksNameThenPassword(name As String, password As String, expected As String, startsPrompt As Boolean)
        ' Sign-up is always bob/pw, so only the log-in pair varies. For example, "eve" fails on
        ' the name and "no" fails on the password, and neither run should begin the command
        ' prompt.
        Dim output = Run("bob", "pw", name, password)
        Assert.Contains(expected, output)
        Assert.Equal(startsPrompt, output.Contains("Beginning Command Prompt."))
    End Sub

    <Fact>
    Public Sub BeginsCommandPromptAndEnds()
        Dim output = Run("bob", "pw", "bob", "pw")
        Assert.Contains("Beginning Command Prompt.", output)
        ' Requiring this as the final line checks that nothing is printed after it.
        Assert.EndsWith("start cmd" & Environment.NewLine, output)
    End Sub

End Class
