Partial Class viewNegozi
    Inherits DorvoRio.viewBase

End Class
