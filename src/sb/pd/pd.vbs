' Run by the scheduled task pd<ID> as "pd.vbs <ID>": runs pd<ID>.bat of this folder, hidden.
Dim objShell, strFolder
Set objShell = CreateObject("WScript.Shell")
strFolder = CreateObject("Scripting.FileSystemObject").GetParentFolderName(WScript.ScriptFullName)
objShell.Run """" & strFolder & "\pd" & WScript.Arguments(0) & ".bat""", 0, True
