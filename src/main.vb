''' <summary>
''' Application-wide state kept in shared fields: whether login succeeded, the current user,
''' connection strings, registration, server and software settings. There are no methods; other code
''' reads and assigns these fields directly, and their initial values are set once when the class is
''' first used.
''' </summary>
Public Class main

    ''' <summary>
    ''' Taken once when the class is first used, so it stays on the starting day if the program runs
    ''' past midnight.
    ''' </summary>
    Public Shared nowdate As Date = Date.Today
	Public shared bolsysLOGINSUCCESS as boolean = false
	Public shared curuserid as string = "" '' //当前登录用户
	Public shared curusername as string = ""

'' ****************************************************************************************************************************** 
'' *   公用变量定义                                                                    *
'' ******************************************************************************************************************************

Public Shared flaglinksuccess As Boolean = False

	''' <summary>
	''' Jet OLE DB connection string to a file beside the executable; the quoted path lets the
	''' startup folder contain spaces.
	''' </summary>
	Public Shared strsysdata As String = "Provider=Microsoft.jet.oledb.4.0;Data Source=""" + System.Windows.Forms.Application.StartupPath + "\data.AY"""
	Public Shared strsysdatasys As String = "Provider=Microsoft.jet.oledb.4.0;Data Source=""" + System.Windows.Forms.Application.StartupPath + "\sysdb.dll"""


	Public Shared strsysregcode As String = ""
	Public Shared strsysreguser As String = ""
	Public Shared strsysserver As String = ""
	Public Shared strsysservertype As Short = 0   ';''0 access 1 sql server

	Public Shared strsyszddir As String = ""
	Public Shared strsyszdname As String = ""

	Public Shared xinsysdata As Boolean = False
Public Shared SHTNEEDSH As Short = 0

''' <summary>
''' Fixed values set at startup.
''' </summary>
Public Shared strsyssoftname As String = "velvotix"
Public Shared strsyssoftnamey As String = "appuser@example"

End Class
