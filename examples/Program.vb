''' <summary>
''' One short example a library, chosen by a word on the command line: each does what the library's
''' caller does and prints the result.
''' </summary>
Module Program
    Function Main(args As String()) As Integer
        ' Every example shares this one folder under the temp path; CreateDirectory does nothing
        ' when it exists, so a rerun finds the files of earlier runs.
        Dim carpeta = IO.Path.Combine(IO.Path.GetTempPath(), "suite-examples")
        IO.Directory.CreateDirectory(carpeta)
        ' The word is lowercased, so "LorvaRa" and "lorvara" pick the same example; with no
        ' argument the empty string matches no case and falls to the usage line. Exceptions from
        ' an example are not caught here.
        Select Case If(args.Length > 0, args(0).ToLowerInvariant(), "")
            Case "dalnerel" : DalneRelExample.Run(carpeta)
            Case "lorvara" : LorvaRaExample.Run(carpeta)
            Case "digiendorser" : DigiEndorserExample.Run(carpeta)
            Case "rennerel" : RenneRelExample.Run(carpeta)
            Case "velrano" : VelraNoExample.Run(carpeta)
            ' Only licencias and localization take no folder.
            Case "licencias" : LicenciasExample.Run()
            Case "localization" : LocalizationExample.Run()
            Case "twain" : TwainExample.Run(carpeta)
            Case "welvemex" : WelveMexExample.Run(carpeta)
            Case "sollara" : SollaRaExample.Run(carpeta)
            Case "ixrovel" : IxroVelExample.Run(carpeta)
            Case "notarnet" : NotarnetExample.Run(carpeta)
            Case "prilemex" : PrileMexExample.Run(carpeta)
            Case Else
                Console.WriteLine("Use: Examples.exe dalnerel|lorvara|digiendorser|rennerel|velrano|licencias|localization|twain|welvemex|sollara|ixrovel|notarnet|prilemex")
                Return 1
        End Select
        ' The exit code is 0 once an example has returned and 1 when the usage line was shown.
        Return 0
    End Function
End Module
