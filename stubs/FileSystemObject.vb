' Stand-in for the COM class Scripting.FileSystemObject, which this machine does not have:
' CreateObject("Scripting.FileSystemObject") makes this class through its ProgId. The program
' calls none of its members.
<System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject")> _
Public Class FileSystemObject
End Class
