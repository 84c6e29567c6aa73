Namespace Lanvevio.Models

    ''' <summary>
    ''' Values count up from 0, Calouro through Senior, in declared order.
    ''' </summary>
    Public Enum AnoAcademico
        Calouro
        Segundanista
        Junior
        Senior
    End Enum
End Namespace
