Imports Microsoft.PointOfService

Partial Public Class PrintNVLogo

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        '-- Add the NV logo numbers. --
        Me.cboNum.Items.Add("1")
        Me.cboNum.Items.Add("2")
        Me.cboNum.Items.Add("3")
        Me.cboNum.Items.Add("4")
        Me.cboNum.Items.Add("5")
        Me.cboNum.Items.Add("6")
        Me.cboNum.Items.Add("7")
        Me.cboNum.Items.Add("8")

        '-- Initially set cboNum's index value to 0. --
        Me.cboNum.SelectedIndex = 0

        '-- Add the print qualities. --
        Me.cboQuality.Items.Add("Single High and Wide")
        Me.cboQuality.Items.Add("Double Wide")
        Me.cboQuality.Items.Add("Double High")
        Me.cboQuality.Items.Add("Double High and Wide")

        '-- Initially set cboQuality's index value to 0. --
        Me.cboQuality.SelectedIndex = 0
    End Sub

#Region " Declarations "
    Private explorer As PosExplorer
    Private posprinter As PosPrinter

    Private CurrentStation As PrinterStation = PrinterStation.Receipt
    Private currentRotation As PrintRotation = PrintRotation.Normal
#End Region

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim Datestr As String = CStr(Date.Now)
            Dim dc As String = Chr(28) ' Delimit code
            Dim NVDataFunctionCode As String = "p"
            ' The logo number goes out as a raw control byte rather than a digit, so index 0
            ' becomes Chr(1) and index 7 becomes Chr(8). The range 1 to 8 depends on the item
            ' order in cboNum.
            Dim NVDataNum As String = Chr(cboNum.SelectedIndex + 1)
            ' Quality is sent as a digit from "0" to "3". Its meaning depends on the order of the
            ' cboQuality items.
            Dim sQuality As String = CStr(cboQuality.SelectedIndex)
            Dim ESCcode As String = Chr(27) ' ESC code

            ' Print text
            Dim [sTop] As String = ESCcode + "|rATEL (123)-456-7890" + vbLf + vbLf + vbLf
            Dim sEnd As String = ESCcode + "|cAThank you for coming to our shop!" + vbLf
            Dim sDate As String = ESCcode + "|cA" + Datestr + vbCrLf + vbCrLf
            ' Output is buffered until the Normal call below, so ClearOutput in the catch can
            ' discard the whole receipt.
            posprinter.TransactionPrint(CurrentStation, PrinterTransactionControl.Transaction)
            ' For example, logo 3 at Double High sends Chr(28) "p" Chr(3) "2" followed by a line
            ' feed.
            posprinter.PrintNormal(CurrentStation, dc + NVDataFunctionCode + NVDataNum + sQuality + Chr(10))
            posprinter.PrintNormal(CurrentStation, [sTop])
            posprinter.PrintNormal(CurrentStation, sEnd)
            posprinter.PrintNormal(CurrentStation, sDate)
            posprinter.PrintNormal(CurrentStation, "Chicken                             $10.00" & vbCrLf)
            posprinter.PrintNormal(CurrentStation, "Hamburger                           $20.00" & vbCrLf)
            posprinter.PrintNormal(CurrentStation, "Pizza                               $30.00" & vbCrLf)
            posprinter.PrintNormal(CurrentStation, "Lemons                              $40.00" & vbCrLf)
            posprinter.PrintNormal(CurrentStation, "Drink                               $50.00" & vbCrLf + vbCrLf)
            ' The sum 10+20+30+40+50 gives 150.00. The 5% tax is 7.50, the total is 157.50, and
            ' change from 200.00 is 42.50.
            posprinter.PrintNormal(CurrentStation, "Excluded tax                       $150.00" & vbCrLf)
            posprinter.PrintNormal(CurrentStation, ESCcode + "|uC" + "Tax(5%)                              $7.50" + vbCrLf)
            ' This line has less padding because |2C doubles the character width.
            posprinter.PrintNormal(CurrentStation, ESCcode + "|bC" + ESCcode + "|2C" + "Total         $157.50" + vbCrLf + vbCrLf)
            posprinter.PrintNormal(CurrentStation, "Payment                            $200.00" & vbCrLf)
            posprinter.PrintNormal(CurrentStation, "Change                              $42.50" & vbCrLf + vbCrLf)

            ' Defile Barcode
            posprinter.PrintBarCode(CurrentStation, "012345678901", BarCodeSymbology.Code39, 40, 512, -2, BarCodeTextPosition.Below)
            ' The cut must stay before the transaction ends so it prints with the receipt.
            posprinter.PrintNormal(CurrentStation, ESCcode + "|fP") 'cut paper
            posprinter.TransactionPrint(CurrentStation, PrinterTransactionControl.Normal)

        Catch ex As System.Exception
            MsgBox("POS Printer can't usePrintBarcode")
            posprinter.ClearOutput()
        End Try
    End Sub

    Private Sub PrintNVLogo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Creates the PosExplorer object 
        ' corresponds to OPOS CCO explorer
        explorer = New PosExplorer(Me)

        ' Get a printer object and iOPOS as receipt printer 
        ' see VBPrint.reg on \POSDotNet\bin
        Dim printerOPOS As DeviceInfo = explorer.GetDevice("PosPrinter", "Unit1")

        ' In our sample, we know iOPOS returns a valid printer
        ' Therefore, we create an instance right on the spot
        ' Your software may want to keep the DeviceInfo object around
        ' to create multiple instances successively, after releases
        posprinter = CType(explorer.CreateInstance(printerOPOS), PosPrinter)

        ' Open and claim the printer
        posprinter.Open()
        ' Claim waits up to 1000 ms for exclusive access.
        posprinter.Claim(1000)

        ' enable it...
        posprinter.DeviceEnabled = True
    End Sub

    Private Sub PrintNVLogo_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' These calls undo the Load steps in reverse order.
        posprinter.DeviceEnabled = False
        posprinter.Release()
        posprinter.Close()
    End Sub
End Class
