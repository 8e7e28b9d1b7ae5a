Partial Class viewFidelity
    Inherits DorvoRio.viewBase

End Class
