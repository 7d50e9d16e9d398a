' Starts the stand-in for DraraVel's update server (see StandInServer.vb) until it is stopped.
Imports System.Threading

Module Program

    Sub Main(args As String())
        Dim server As New StandInServer(args)
        server.Start()
        Console.WriteLine("DraraVelServer: listening with " & String.Join(" ", args))
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module
