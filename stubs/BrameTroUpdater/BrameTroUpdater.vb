' Stand-in for BrameTroUpdater.exe, the separate updater program that BrameTro's start-up runs
' when the web service reports a newer version. It only says what it is and exits; nothing is
' downloaded or replaced.
Module BrameTroUpdater

    Sub Main()
        Console.WriteLine("BrameTroUpdater stand-in: BrameTro started the updater because a newer version was reported. Nothing is updated.")
    End Sub

End Module
