''' <summary>
''' Gives each instance its own new EvreRel.MyAccessHelper, exposed publicly as MyCN.
''' </summary>
Public Class standard
    Public MyCN As EvreRel.MyAccessHelper = New EvreRel.MyAccessHelper()

End Class
