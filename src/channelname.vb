''' <summary>
''' The channel's edit dialog: channeladdFrm showing and saving the channel mid.
''' </summary>
Public Class channelname
    Inherits channeladdFrm
End Class
