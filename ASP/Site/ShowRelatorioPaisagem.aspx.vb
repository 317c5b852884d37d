''' <summary>
''' The landscape report page: the same code as ShowRelatorio; its page class lays the toolbar and
''' the viewer out wider.
''' </summary>
Partial Public Class ShowRelatorioPaisagem
    Inherits ShowRelatorio

End Class
