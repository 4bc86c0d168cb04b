Public NotInheritable Class CGenericMethods

    Private Sub New()
    End Sub

    Public Shared Function GenerateUniqueID() As String

        Dim dtInicial As DateTime = Now
        Dim iRandom As Integer = CGenericMethods.GenerateRandom(10000, 50000)
        ' Outlasts one "ff" hundredth, so this thread's next ID gets a later stamp.
        System.Threading.Thread.Sleep(20)
        GenerateUniqueID = "M" & CLng(Format(dtInicial, "yyyyMMddHHmmssff")).ToString & iRandom.ToString

    End Function

    Public Shared Function GenerateRandom(ByVal Min As Integer, ByVal Max As Integer) As Integer

        Static vRandom As New Random
        ' Max is exclusive: (10000, 50000) gives five digits, 10000-49999.
        ' Random is not safe for several threads at once, so the calls take turns.
        SyncLock vRandom
            GenerateRandom = vRandom.Next(Min, Max)
        End SyncLock

    End Function


    Public Shared Function GenerateDateTimeNowAsString() As String
        GenerateDateTimeNowAsString = Format(Now, "yyyyMMddHHmmssff")
    End Function

End Class
