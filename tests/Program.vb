''' <summary>
''' Run by NewProjectTests as a process of its own: the program starts as it does, a blank project
''' is created and Form1 is closed, which should end the process.
''' </summary>
Module Program
    Sub Main()
        Dim Driver As New Timer With {.Interval = 1000, .Enabled = True}
        AddHandler Driver.Tick, Sub()
                                    Driver.Stop()
                                    If Forms.New_Project.Visible Then Console.WriteLine("New Project shown")
                                    NewCanvas("end", "10", "10")
                                    Forms.Form1.Close()
                                End Sub
        Lumia_Splash.My.MyApplication.Main(New String() {})
    End Sub
End Module
