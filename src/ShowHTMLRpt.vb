' The window that shows a report's HTML. Under Mono its WebBrowser has no engine and stays blank.
Public Class ShowHTMLRpt
End Class
