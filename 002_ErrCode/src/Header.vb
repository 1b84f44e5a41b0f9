''' <summary>
''' Turns a numeric error code into its message text, handing the text back through the ByRef
''' Message argument rather than the return value. The form's convert button calls it with a buffer
''' of 120 spaces and shows whatever Message holds afterwards.
''' </summary>
Module Header

    ''' <summary>
    ''' The result is carried only in Message, which is replaced by a new string for every code
    ''' except 0. The return value carries no information.
    ''' </summary>
    Function BCTErr2Txt(ByVal BollONumber As Short, ByRef Message As String) As Short
        'int BCTErr2Txt(long BollONumber, char *Message);
        Select Case BollONumber
            ' Message is left exactly as passed in here. From the form it stays 120 spaces, so
            ' code 0 shows a blank text box.
            Case 0
                ' Ignore - Used for other purposes
            Case 1
                Message = "Update in progress - try later"
            Case 2
                Message = "Can not write to files in NT or parallel runs"
            Case 3
                Message = "Bcomp (FileB) is busy - Too many users or wrong aplian file"
            Case 4
                Message = "Invalid characters in directory"
            Case 5
                Message = "Chart of Account overflow"
            Case 6
                Message = "Can not delete group which is tied to the Chart of Accounts"
            Case 7
                Message = "No Invoice Id for period"
            Case 8
                Message = "Bcomp (FileC) is busy - Too many users or wrong aplian file"
            Case 9
                Message = "Invoice number(s) not sequential"
            Case 10
                Message = "Bcomp (FileD) is busy - Too many users or wrong aplian file"
            Case 11
                Message = "GL Account not defined and Suspense Acccount not set-up"
            Case 12
                Message = "AP vendor file full"
            Case 13
                Message = "AR customer file full"
            Case 14
                Message = "Total amount in voucher does not equal amount in detail"
            Case 15
                Message = "Charts of accounts bigger in split files then in Bcomp file."
            Case 16
                Message = "Filed to built Chart of Account XREF file (bcharts.ixf)."
            Case 17
                Message = "PC has not enough memory to save state."
            Case 18
                Message = "File delete error occured while saving the state."
            Case 19
                Message = "File open error occured while saving the state."
            Case 20
                Message = "File write error occured while saving the state."
            Case 21
                Message = "File not found. Program already executed."
            Case 22
                Message = "File read error occured while executing the state file."
            Case 23
                Message = "Invalid state file. CRC check error."
            Case 24
                Message = "This may damage your file system. Contact Northwind Software."
            Case 25
                Message = "Splitx.pro configuration error."
            Case 26
                Message = "Can not translate message. File system error."
            Case 27
                Message = "Invalid language file."
            ' Catches negative codes and everything above 27. For example, the form's -1 for input
            ' outside the Short range lands here.
            Case Else
                Message = "Unknown Error number"
        End Select
        ' Always 0, even for an unknown code, so callers must read Message to tell success from an
        ' unknown number.
        BCTErr2Txt = 0
    End Function
End Module
