Imports securenvoy


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <STAThread()>
    Public Shared Sub Main()
        Application.Run(Form1)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' One instance lives as long as the form, so the session key and flags set by one click are
    ''' still there for the next.
    ''' </summary>
    Dim authenticate As New securenvoy.authenticate

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '*************************************************
        ' Example code for the VB.Net authentication API
        ' i.e. Basic Authentication & running in 2 Step
        '*************************************************

        '========================================================
        ' Note: DEBUG MODE
        ' bDebug = True is mostly used for a developer while testing your code, please delete this line before releasing your code
        '========================================================

        authenticate.bDebug = True

        authenticate.sDebugFile = "test_auth.txt"

        '========================================================
        ' Note: 2 STEP AUTHENTICATION
        ' bUseTwoStepAuthentication, if omitted defaults to false; setting it to true turns on 2 step
        ' if 2 step is on you will need to catch the reply in the form Return,SESSION,key. You will need to extract the session key so you can pass it into the 
        ' authenticate object. Once the session key is known simply keep calling authenticate.authenticate() repeatedly 
        '========================================================

        Label2.Text = "Pin or Password:"
        ' Each click shows the user ID again. On the passcode step it is hidden but keeps its
        ' text, so the same user ID is sent again.
        Label1.Visible = True
        TextBoxUserID.Visible = True
        authenticate.bUseTwoStepAuthentication = True

        '========================================================
        ' Basic Authentication set-up
        ' In most cases, all you will need to do is execute a call to Authenticate.authenticate(). 
        ' Once you have an authenticate.sUserID and authenticate.sPasscode you can make the request. 
        '========================================================

        authenticate.sUserID = TextBoxUserID.Text
        authenticate.sPasscode = TextBoxPasscode.Text
        authenticate.sCustomMessage = TextBoxCustomMessage.Text

        '========================================================
        ' Checking response
        ' For 2 step authentication, you should check the results of Authenticate.authenticate(). The response from the function
        ' will be Return,SESSION,sessionkey
        '========================================================
        TextBoxReturn.Text = authenticate.authenticate()

        ' "OK,SESSION" is exactly 10 characters, so this matches only replies that start with it.
        ' Mid from position 12 skips the comma at 11, so "OK,SESSION,ab12" gives the session key
        ' "ab12".
        If Microsoft.VisualBasic.Left(TextBoxReturn.Text, 10) = "OK,SESSION" Then
            Label2.Text = "Passcode"
            ' Cleared so the next click sends the one-time passcode typed here, not the PIN.
            TextBoxPasscode.Text = ""
            Label1.Visible = False
            TextBoxUserID.Visible = False
            ' Every other reply sets this back to False.
            authenticate.bRealTimePostChallenge = True

            ' authenticate.bAutoCommitRealTimePostChallenge - defaults to false if omitted, 
            ' if not set you will need to keep calling authenticate with the SessionKey

            authenticate.sSessionKey = Mid(TextBoxReturn.Text, 12)

        ElseIf TextBoxReturn.Text = "OK,AUTHOK" Then
            ' User successfully authenticated (using one-step).
            authenticate.bRealTimePostChallenge = False
        ElseIf TextBoxReturn.Text = "OK,DENIED" Then
            ' User was denied authentication.
            authenticate.bRealTimePostChallenge = False
        Else
            ' User could not be authenticated.
            authenticate.bRealTimePostChallenge = False
        End If

    End Sub

End Class
