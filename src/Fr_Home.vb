Imports System.Threading
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Partial Public Class Fr_Home


    ''' <summary>
    ''' Win32 call that sets the machine's local clock; the structure is passed ByRef so the API
    ''' gets a pointer to it, and the call returns False if Windows refuses the change, for example
    ''' when the process lacks the system-time privilege.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("Kernel32.dll")> _
    Private Shared Function SetLocalTime(ByRef time As SYSTEMTIME) As Boolean
    End Function


    ''' <summary>
    ''' Connection state starts as Disconnesso, so the form always begins in the not-connected state
    ''' until code moves it on.
    ''' </summary>
    Private _statoconn As StatoConn_Enum = StatoConn_Enum.Disconnesso
    ''' <summary>
    ''' Current message starts as Vuoto, so no message is selected when the form opens.
    ''' </summary>
    Private _messaggio As Messaggi_Enum = Messaggi_Enum.Vuoto

#Region " Win Form Designer generated code "

    ''' <summary>
    ''' The single-threaded apartment is required by Windows Forms and by the ActiveX controls this
    ''' form hosts (the socket library and the WebBrowser).
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        ' Application.Run blocks and runs the message loop until this form closes, so it is the
        ' whole life of the program.
        Application.Run(New Fr_Home())
    End Sub

	'Windows Form Designer generated code 
	Public Sub New()
		' Field initializers, including the Fr_Controllo_Stampa and Fr_Pos_NonConn instances, run
		' after MyBase.New and before InitializeComponent.
		MyBase.New()

		'This call is required by the Windows Form Designer.  
		InitializeComponent()

	End Sub

	'Form overrides dispose to clean up the component list.  
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose; on the finalizer path only
        ' the base class cleans up.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is always disposed, whichever path was taken.
        MyBase.Dispose(disposing)

	End Sub

	'Required by the Windows Form Designer 
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer 
	'It can be modified using the Windows Form Designer.   
	'Do not modify it using the code editor. 
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' ActiveX socket control, hosted through its Ax wrapper like the browser below.
    ''' </summary>
    Friend WithEvents SockLib As AxbsSocketLibrary.AxBSSockLibX
	Friend WithEvents L_Messaggio As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Timer_Postazione As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents L_Admin As System.Windows.Forms.Label
    Friend WithEvents Pan_Menu As System.Windows.Forms.Panel
    Friend WithEvents L_Build As System.Windows.Forms.Label
    Friend WithEvents Pan_Top_Accesso As System.Windows.Forms.Panel
    Friend WithEvents Pan_Prepagate As System.Windows.Forms.Panel
    Friend WithEvents L_Titolo_Prepagate As System.Windows.Forms.Label
    Friend WithEvents T_Pin As System.Windows.Forms.TextBox
    Friend WithEvents L_Prepagata_1 As System.Windows.Forms.Label
    Friend WithEvents Btn_Prepagate As System.Windows.Forms.Button
    Friend WithEvents Pan_UserId As System.Windows.Forms.Panel
    Friend WithEvents Btn_Password As System.Windows.Forms.Button
    Friend WithEvents T_Pwd As System.Windows.Forms.TextBox
    Friend WithEvents T_Uid As System.Windows.Forms.TextBox
    Friend WithEvents L_Password As System.Windows.Forms.Label
    Friend WithEvents L_Uid As System.Windows.Forms.Label
    Friend WithEvents L_Titolo_Password As System.Windows.Forms.Label
    Friend WithEvents Pan_Lingua As System.Windows.Forms.Panel
    Friend WithEvents Pan_Lingua2 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Pic_Lingua As System.Windows.Forms.PictureBox
    Friend WithEvents L_NomeClient As System.Windows.Forms.Label
    Friend WithEvents Pan_Menu_Top As System.Windows.Forms.Panel
    Friend WithEvents Pan_Top_Personalizzazione As System.Windows.Forms.Panel
    Friend WithEvents L_Titolo As System.Windows.Forms.Label
    Friend WithEvents Pic_Logo As System.Windows.Forms.PictureBox
    Friend WithEvents Timer_Gettoniera As System.Windows.Forms.Timer
    Friend WithEvents L_SottoTitolo As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Img_Lingue As System.Windows.Forms.ImageList
    Friend WithEvents Img_SfondoMenu As System.Windows.Forms.ImageList
    Friend WithEvents CMenu_Language As System.Windows.Forms.ContextMenu
    Friend WithEvents Menu_Ita As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Eng As System.Windows.Forms.MenuItem
    Friend WithEvents L_Lingua As System.Windows.Forms.Label
    Friend WithEvents Pan_WalletGarden As System.Windows.Forms.Panel
    Friend WithEvents Btn_Web As InterNavClient.FxButton
    Friend WithEvents Pan_Right_Link As System.Windows.Forms.Panel
    Friend WithEvents Pan_Gettoniera As System.Windows.Forms.Panel
    Friend WithEvents Pan_Gettoniera_Login As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents T_Gettoniera_Pwd As System.Windows.Forms.TextBox
    Friend WithEvents T_Gettoniera_Uid As System.Windows.Forms.TextBox
    Friend WithEvents L_Gettoniera_Credito As System.Windows.Forms.Label
    Friend WithEvents T_Indirizzo As System.Windows.Forms.TextBox
    Friend WithEvents Pan_Gettoniera_Credito As System.Windows.Forms.Panel
    Friend WithEvents Btn_Gettoniera_Password As System.Windows.Forms.Button
    Friend WithEvents Btn_Gettoniera_Logout As System.Windows.Forms.Button
    Friend WithEvents L_Gettoniere_Credito As System.Windows.Forms.Label
    Friend WithEvents L_Gettoniere_Nome As System.Windows.Forms.Label
    Friend WithEvents L_Gettoniera_Desc As System.Windows.Forms.Label
    Friend WithEvents Pic_Sfondo As System.Windows.Forms.PictureBox
    Friend WithEvents Pan_Sfondo As System.Windows.Forms.Panel
    Friend WithEvents Img_Menu_Top As System.Windows.Forms.ImageList
    Friend WithEvents L_Gettoniera_No As System.Windows.Forms.Label
    Friend WithEvents L_Web_Id As System.Windows.Forms.Label
    Friend WithEvents Btn_Scommetti As FxButton
#End Region


#Region "Variabili"
	''' <summary>
	''' Language code defaults to "ita" before any choice is made.
	''' </summary>
	Public lingua As String = "ita"

	Public var As New sw_var
	Public con As New sw_con
	Public isKiosk As Boolean = False
	Public isTest As Boolean = False
    ''' <summary>
    ''' Kept as an Integer, not a Boolean, so it can hold more than two values.
    ''' </summary>
    Public fai_close As Integer = 0

	Public fai_navigazione As Boolean = False
	Public fai_navigazione_fine As Boolean = False

	Public fai_blocca As Integer = 0

	''' <summary>
	''' The connection counter starts at 1 while the wait and state counters start at 0.
	''' </summary>
	Public timer_conn As Integer = 1
	Public timer_wait As Integer = 0
    Public timer_stato As Integer = 0
    ''' <summary>
    ''' Until assigned, this holds Date.MinValue.
    ''' </summary>
    Public timer_ping As Date

    Public policy As New funz_policy

    Public Desktop_File As New ArrayList
    Public Desktop_Dir As New ArrayList

    Public SmartCard_tx As String = ""
    ''' <summary>
    ''' Starts True while the card text is still empty.
    ''' </summary>
    Public SmartCard_Changed As Boolean = True

    Public UidPwd_tx As String = ""
    ''' <summary>
    ''' On/off is held as the string "on", not as a Boolean, so any comparison must match the text
    ''' exactly.
    ''' </summary>
    Public Login_Sicurezza_OnOff As String = "on"

    Public web_java As Boolean = False

    Public log_err As New ArrayList
    Public log_movid As Integer = 0

    Public log_ip As String = ""
    Public log_tipoid As Integer = 0
    Public log_tipologin As Integer = 0


    ''' <summary>
    ''' Six values kept as strings, one per field from get_200 to get_ping, not as numbers.
    ''' </summary>
    Public get_200 As String = "79"
    Public get_100 As String = "95"
    Public get_050 As String = "239"
    Public get_020 As String = "255"
    Public get_010 As String = "111"
    Public get_ping As String = "127"


    ''' <summary>
    ''' No initializer, so this is Nothing rather than "" until assigned, unlike the other string
    ''' fields here.
    ''' </summary>
    Public cod_prepagata As String
    Public ar_link As New ArrayList
    ''' <summary>
    ''' A Byte, so it starts at 0 and can only hold 0 to 255.
    ''' </summary>
    Public sblocca As Byte
    Public llink As String

    ''' <summary>
    ''' These child forms are only declared; each stays Nothing until code creates it, so it must be
    ''' checked before use.
    ''' </summary>
    Public Nav01 As Fr_Nav_01
    Public Man01 As Fr_Man_01

    Public FrRic As Fr_Ricarica
    Public FrPin As Fr_Pin

    Public FrTip As Fr_Cliente_Tipo
    Public FrUid As Fr_Cliente_Uid
    Public FrNew As Fr_Cliente_New


    Public FrBet As Fr_Scommesse
    Public FrBetDati As Fr_Scommetti_Dati
    ''' <summary>
    ''' Unlike the forms above, these two are created together with this form and exist from
    ''' construction on.
    ''' </summary>
    Public Fr_Stampa As New Fr_Controllo_Stampa
    Public Fr_NonConn As New Fr_Pos_NonConn

    ''' <summary>
    ''' Nothing until a thread is assigned.
    ''' </summary>
    Public ThreadLoad As Thread

    ''' <summary>
    ''' Totals of pages and copies, set apart from the sent counts below; all four start at 0.
    ''' </summary>
    Private pagine_tot As Integer
    Private copie_tot As Integer

    Private copie_inviate As Integer
    Private pagine_inviate As Integer

    Private timer_mess As Integer = 0


    Public prep As String
    ' Define 3 lpt ports 
    'to use different ports with your printer change the last digit of the port value
    Private port_data As Short = 888
    ''' <summary>
    ''' Status and control registers sit at the two addresses following the data port.
    ''' </summary>
    Private port_status As Short = 889
    Private port_control As Short = 890
#End Region

''' <summary>
''' Empty until a state text is stored.
''' </summary>
Private gett_stato As String = ""

#Region "Login"

	''' <summary>
	''' Login settings all start empty and login_ok starts False.
	''' </summary>
	Public login_frame As String = ""
	Public login_azione As String = ""
    Public login_uid As String = ""
	Public login_pwd As String = ""
	Public login_btn_tipo As String = ""
	Public login_btn_nome As String = ""

	Public login_ok As Boolean = False

#End Region

#Region "LogOut"
	''' <summary>
	''' Logout settings mirror the login fields, without user name or password, and also start
	''' empty.
	''' </summary>
	Public logout_frame As String = ""
	Public logout_azione As String = ""
	Public logout_btn_tipo As String = ""
	Public logout_btn_nome As String = ""

#End Region


End Class
