''' <summary>
''' Module members are Shared, so one copy serves the whole program and keeps its value until other
''' code changes it.
''' </summary>
Public Module mains
#Region "variabili"

    Public ModuleList As New ArrayList               'Tutti i moduli rilevati in configurazione con tutte le informazioni trasmesse dal dispositivo. 
    Public ModuleList2 As New ArrayList             'Stesso contenuto di ModuleList, ma viene aggiornata in contemporanea dal thread principale... viene svuotata quando viene visualizzata nella ListBox. Serve per sapere quali moduli vengono inseriti/estratti in fase di lettura e monitoraggio. 
    Public ModuleList3 As New ArrayList
    Public Old_ModuleList As New ArrayList
    ''' <summary>
    ''' Starts as String.Empty rather than Nothing, so it can be read before a device is found.
    ''' </summary>
    Public DeviceModel As String = String.Empty
    Public DeviceDescr As String = String.Empty
    Public DeviceCode As String = String.Empty
    ''' <summary>
    ''' Nothing on an Integer means 0, so this starts at 0, and a comparison with Nothing is also
    ''' true for 0.
    ''' </summary>
    Public ProductVersion As Integer = Nothing
    Public Module_count As Integer = 0 'Contiene il numero di moduli trovati in configurazione
    Public Msg_On_Off As Boolean
    Public Caption_Msg As String
    Public Stop_Main_Read_Thread As Boolean = False
    Public Stop_Par_Read_Thread As Boolean = False
    Public DEFAULT_Director As String
    Public Port_Name As String
    Public CRC As String
    Public INVIOZ As Boolean                                    'Indica che è stato richiesto all'utente di inserire lo "slot location" degli indirizzi Modbus
    Public Counter_Send_Par As Integer                          'Numero globale associato ad ogni carattere da inviare...
    Public Use_INvioZ_Pulsante As Boolean


#End Region


End Module
