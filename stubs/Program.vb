' Stand-ins for the devices PrinoLia drives: started by the README's start command.
Module Program
    Sub Main()
    End Sub
End Module
