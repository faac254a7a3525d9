Namespace Global.kwspider

    ''' <summary>
    ''' The keyword spider's shared filter settings, copied from the form before a run starts
    ''' (skeleton; the keyword-collection issue fills in the spider).
    ''' </summary>
    Public Class kwspider
        Public Shared chkkwsmustin As Boolean
        Public Shared chkkwsmustover As Boolean
        Public Shared chkkwsmustoversize As Integer
    End Class

End Namespace
