Namespace Brain.Memory
Public Class Access

    ''' <summary>
    ''' Get where is installed ZennoTra
    ''' </summary>
    ''' <returns>String data directory</returns>
    Shared Function DataDirectory() As String
        DataDirectory = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\ZennoTra"
    End Function

    ''' <summary>
    ''' Get the connection string for Ado.net connection
    ''' </summary>
    ''' <returns>The connection string in  String</returns>
    Shared Function ConnectionString() As String


        ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Password=""""" & ";User ID=Admin;Data Source=" & DataDirectory() & _
            "\WSData.mdb;Mode=Share Deny None;Extended Properties=""""" & ";Jet OLEDB:System database="""";Jet OLEDB:Registry Path="""";Jet OLEDB:Database Password='YOUR_DB_PASSWORD';Jet OLEDB:Engine Type=5;Jet OLEDB:Database Locking Mode=1;" & _
            "Jet OLEDB:Global Partial Bulk Ops=2;Jet OLEDB:Global Bulk Transactions=1;Jet OLEDB:New Database Password="""";" & _
            "Jet OLEDB:Create System Database=False;Jet OLEDB:Encrypt Database=False;" & _
            "Jet OLEDB:Don't Copy Locale on Compact=False;Jet OLEDB:Compact Without Replica Repair=False;Jet OLEDB:SFP=False"
    End Function

End Class
End Namespace
