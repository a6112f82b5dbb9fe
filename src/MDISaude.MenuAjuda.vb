' Declares, within the MDISaude MDI form, help-menu fields and a parameterless delegate type;
' Option Strict Off allows implicit narrowing conversions and late binding here.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports CR_CnxMgr.clsCnxMgr
Imports CR_CfgMgr
Imports CR_Lib
Imports CR_Err
Imports CR_Mail
Imports CR_Hlp
Imports CR_Audit
Imports CR_DB
Imports CR_Prog
Imports CR_Lgn
Imports CR_Resources
Imports CR_Licence
Imports CR_Pst
Imports CR_Img
Imports CR_Dlt
Imports CR_EmpMgr.clsEmpMgr
Imports CR_Filial
Imports CR_CalUnv
Imports CR_Selecao
Imports CR_ProdEnh


Partial Friend Class MDISaude
	Inherits VBLibrary.VB6MdiForm

    ''' <summary>
    ''' WithEvents lets methods of this class attach to the menu's events through Handles clauses.
    ''' </summary>
    Public WithEvents mnuAjuda As VBLibrary.VB6Menu
    Public WithEvents mnuAjuOpc_001 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Any method bound to this delegate must take no arguments and return nothing.
    ''' </summary>
    Public Delegate Sub ExibeResumoVctoEventHandler()

End Class
