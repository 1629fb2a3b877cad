' Stand-in for the Windows Scripting Runtime's FileSystemObject, which does not exist here.
' CreateObject("Scripting.FileSystemObject") in frmWizardFinal finds this class by its ProgId.
' Nothing is called on the object, so it has no members.
<System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject")> _
Public Class FileSystemObject
End Class
