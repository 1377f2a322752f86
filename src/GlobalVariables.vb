''' <summary>
''' Values the menu program (the host) sets before it shows a screen of this component.
''' </summary>
Public Module GlobalVariables
    ' Folder that holds this component's dll, and the menu entry, company and user shown in the title.
    Public sComponentPath As String = ""
    Public sMenudesc As String = ""
    Public sCompName As String = ""
    Public scompnameprint As String = ""
    Public sUserId As String = ""
    ' One flag per position: add, edit, delete, print ("1" allows).
    Public sAccess As String = ""
    ' The document type this screen lists, such as "ADJ".
    Public sFormpara As String = ""
    Public sBranCode As String = ""
    Public sBranDesc As String = ""
    ' Date format with a month name, such as "dd-MMM-yyyy".
    Public sDtFormatMMM As String = ""
    ' Zero or less hides Add-Stock, Less-Stock and Delete.
    Public sICadj_update_allow As Integer
    ' Set when another screen opens this one for a linked document.
    Public sLinkDoc As String = ""
    ' Transaction number to select in the list after the next reload.
    Public sSelectedTranno As Integer
    ' One or more refuses a delete that would leave a negative balance.
    Public sStockCheck As Integer
    ' Suffix of the year's tables ("" for the current year).
    Public sYearTag As String = ""
    ' Connection kind and connection string of the company's database.
    Public dsnCompType As String = ""
    Public dsnCompStr As String = ""
End Module
