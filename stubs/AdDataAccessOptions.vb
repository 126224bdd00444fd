' Stand-in for the data-access component's options class: the page creates it and uses no member.
Namespace AdDataAccessComponent
    Public Class AdDataAccessOptions
    End Class
End Namespace
