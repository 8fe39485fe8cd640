''' <summary>
''' The report window: it shows the HTML that a screen builds for print and preview, and prints it
''' from the browser.
''' </summary>
Public Class ShowHTMLRpt

End Class
