''' <summary>
''' Reads a name and password from standard input, echoes both, then asks for them again and checks
''' each re-entered line for an exact match. Only when both match does it launch a separate command
''' prompt; any mismatch ends the program at once.
''' </summary>
Module Module1

    Sub Main()
        Console.WriteLine("Burning Fires. Enter your name.")
        Dim name As String = Console.In.ReadLine
        Console.WriteLine("Burning Fires. Name set to " & name & ". Enter your password.")

        Dim password As String = Console.In.ReadLine

        Console.WriteLine("Burning Fires. Name: " & name & "  Password: " & password & ".")

        Console.WriteLine("")
        Console.WriteLine("********************")
        Console.WriteLine("Enter your name, then password.")
        Console.WriteLine("********************")
        ' Each ReadLine consumes a fresh input line. The comparison uses Option Compare Binary by
        ' default, so it is case-sensitive.
        If Console.In.ReadLine = name Then
            Console.WriteLine("*********Name Accepted.***********")
            If Console.In.ReadLine = password Then
                Console.WriteLine("*********Password Accepted. Access Granted.***********")
            Else
                Console.WriteLine("*********Password Declined. Restart Required.***********")
                ' Returning from Main ends the program, so a restart is needed.
                Exit Sub
            End If
        Else
            Console.WriteLine("*********Name Declined. Restart Required.***********")
            Exit Sub
        End If


        Console.WriteLine("")
        Console.WriteLine("********************")
        Console.WriteLine("Beginning Command Prompt.")
        Console.WriteLine("********************")
        Console.WriteLine("")
        ' Shell does not wait here, so Main finishes right after the prompt opens.
        Shell("cmd", AppWinStyle.MinimizedFocus)
        Console.WriteLine("start cmd")

    End Sub

End Module
