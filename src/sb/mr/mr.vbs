' Run by the scheduled task mr<ID> as "mr.vbs <ID>": runs mr<ID>.bat of this folder, hidden.
Dim objShell, strFolder
Set objShell = CreateObject("WScript.Shell")
strFolder = CreateObject("Scripting.FileSystemObject").GetParentFolderName(WScript.ScriptFullName)
objShell.Run """" & strFolder & "\mr" & WScript.Arguments(0) & ".bat""", 0, True
