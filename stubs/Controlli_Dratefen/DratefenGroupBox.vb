' Stand-in for DratefenGroupBox of the maker's Controlli_Dratefen library: a plain GroupBox.
Namespace Controlli

    Public Class DratefenGroupBox
        Inherits GroupBox
    End Class

End Namespace
