''' <summary>
''' Changes the admin and user codes, reached from msgseg with Form1.m = 11. Layout and buttons
''' come from codadminusu; this is a separate class so it has its own default instance.
''' </summary>
Public Class modcodadminusu

End Class
