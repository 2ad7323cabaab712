''' <summary>
''' CardIo is a front for one I/O card object: every property and method is handed on unchanged to
''' whichever card class Card_Select created. That class may be NoCard, VellmanK8055Card or
''' MiveViaCard. The card kind usually comes from GetCardTypeFromSettings, and Card_Select must run
''' before any other member, because until then Card is Nothing and every forwarded call fails at
''' run time. The MiveViaCard role and state enums serve as index and value types for all card
''' kinds. The card object is created only once, so later selections change only the recorded type.
''' </summary>
Public Class CardIo

    ''' <summary>
    ''' Declared as Object, so every call on it is late-bound and resolved by name at run time. A
    ''' member the selected class lacks throws when it is called, not when the project is compiled.
    ''' </summary>
    Private Card As Object

#Region "Types Of Cards"
    ''' <summary>
    ''' The numeric values are 0, 1 and 2 in declaration order, since none is given.
    ''' </summary>
    Public Enum TCardTypes
        stNoCard
        stVellmanK8055
        stMiveViaUSBCard
    End Enum

    ''' <summary>
    ''' Any setting text other than the two exact strings, including an empty one, falls through to
    ''' stNoCard. For example, "Vellman K8055" gives stVellmanK8055, while "K8055" gives stNoCard.
    ''' </summary>
    Public Function GetCardTypeFromSettings() As TCardTypes
        Dim CardTypeFromSettings As TCardTypes = TCardTypes.stNoCard
        Select Case My.Settings.Def_IoCardName
            Case "MiveViaUSB" : CardTypeFromSettings = TCardTypes.stMiveViaUSBCard
            Case "Vellman K8055" : CardTypeFromSettings = TCardTypes.stVellmanK8055
        End Select
        Return CardTypeFromSettings
    End Function

    ''' <summary>
    ''' Starts as stNoCard, but no NoCard object exists until Card_Select is called.
    ''' </summary>
    Private mCardType As TCardTypes = TCardTypes.stNoCard

#End Region

    ''' <summary>
    ''' Records the requested type first, then creates the matching card class only if no card
    ''' object exists yet. A type value outside the enum matches no case and leaves Card as it was.
    ''' </summary>
    Public Sub Card_Select(ByVal CardType As TCardTypes)
        ' Select the card type
        mCardType = CardType
        ' Because of the Is Nothing checks, calling Card_Select(stVellmanK8055) and then
        ' Card_Select(stMiveViaUSBCard) keeps the VellmanK8055Card object while mCardType reports
        ' stMiveViaUSBCard.
        Select Case mCardType
            Case TCardTypes.stNoCard
                ' Change the card type to the class  "NoCard"
                If (Card Is Nothing) Then Card = New NoCard
            Case TCardTypes.stVellmanK8055
                ' Change the card type to the class  "Vellman K8055"
                If (Card Is Nothing) Then Card = New VellmanK8055Card
            Case TCardTypes.stMiveViaUSBCard
                ' Change the card type to the class  "MiveViaUSB"
                If (Card Is Nothing) Then Card = New MiveViaCard
        End Select
    End Sub


    ''' <summary>
    ''' The setter changes only the recorded type; it neither creates nor replaces Card, so CardType
    ''' can differ from the class actually in use.
    ''' </summary>
    Public Property CardType() As TCardTypes
        Get
            Return mCardType
        End Get
        Set(ByVal Value As TCardTypes)
            mCardType = Value
        End Set
    End Property

    ''' <summary>
    ''' Default property, so a CardIo instance can be indexed directly by input role. The
    ''' MiveViaCard role enums are used for every card type; the value is handed to the selected
    ''' card as is.
    ''' </summary>
    Default Public Property Inp(ByVal i As MiveViaCard.TInpRole) As CheckState
        Get
            ' Late binding in VB matches names regardless of case, so inp resolves to the card's
            ' Inp member. The returned Object is converted to CheckState on return.
            Return Card.inp(i)
        End Get

        Set(ByVal value As CheckState)
            Card.Inp(i) = value
        End Set
    End Property

    ''' <summary>
    ''' Indexed by output role in the same way as Inp, with the role value passed to the card
    ''' unchanged.
    ''' </summary>
    Public Property Out(ByVal i As MiveViaCard.TOutRole) As CheckState
        Get
            Return Card.out(i)
        End Get
        Set(ByVal value As CheckState)
            Card.Out(i) = value
        End Set
    End Property

    ''' <summary>
    ''' Reads or writes the display name the selected card keeps for an input role.
    ''' </summary>
    Public Property InputName(ByVal i As MiveViaCard.TInpRole) As String
        Get
            Return Card.InputName(i)
        End Get
        Set(ByVal value As String)
            Card.InputName(i) = value
        End Set
    End Property
    Public Property OutputName(ByVal i As MiveViaCard.TOutRole) As String
        Get
            Return Card.OutputName(i)
        End Get
        Set(ByVal value As String)
            Card.OutputName(i) = value
        End Set
    End Property


    ''' <summary>
    ''' Maps one input role to another as stored by the card. The index and the result share the
    ''' TInpRole type.
    ''' </summary>
    Public Property InpRole(ByVal i As MiveViaCard.TInpRole) As MiveViaCard.TInpRole
        Get
            Return Card.InpRole(i)
        End Get
        Set(ByVal value As MiveViaCard.TInpRole)
            Card.InpRole(i) = value
        End Set
    End Property

    Public Property OutRole(ByVal i As MiveViaCard.TOutRole) As MiveViaCard.TOutRole
        Get
            Return Card.OutRole(i)
        End Get
        Set(ByVal value As MiveViaCard.TOutRole)
            Card.OutRole(i) = value
        End Set
    End Property

    ''' <summary>
    ''' No As clause, so the result is Object and is whatever CardName the selected class returns.
    ''' </summary>
    Public ReadOnly Property CardName()
        Get
            ' Read the name of the selected card class
            Return Card.CardName
        End Get
    End Property


    ''' <summary>
    ''' Also has no return type, so the caller receives the card's CardOpen result as an Object.
    ''' </summary>
    Public Function CardOpen()
        ' Connect to the card
        Return Card.CardOpen()
    End Function

    Public Sub CardClose()
        ' Disconnect from the card
        Card.CardClose()
    End Sub


    Public ReadOnly Property CardStateTxt() As String
        Get
            Return Card.CardStateTxt
        End Get
    End Property

    ''' <summary>
    ''' Forwards the card's own detection flag, so its meaning depends on which class Card_Select
    ''' created.
    ''' </summary>
    Public ReadOnly Property CardExists() As Boolean
        Get
            'Read if a card was detected 
            Return Card.CardExists
        End Get
    End Property


    ''' <summary>
    ''' Loads the card's roles and names from its settings. Like every member here, it needs
    ''' Card_Select to have run first.
    ''' </summary>
    Public Sub SetInpOutRolesAndNamesFromDefSettings()
        Card.SetInpOutRolesAndNamesFromDefSettings()
    End Sub

    Public Sub RestoreInpOutRolesAndNamesDefaultValue()
        Card.RestoreInpOutRolesAndNamesDefaultValue()
    End Sub
    ''' <summary>
    ''' Shared and always uses the MiveViaCard helper, so it works before Card_Select and whatever
    ''' card is selected.
    ''' </summary>
    Public Shared Function getBit(ByVal value As Integer, ByVal BitNumber As Integer) As CheckState
        Return MiveViaCard.getBit(value, BitNumber)
    End Function
    ''' <summary>
    ''' Old can be written by callers while Current can only be read; both are Long values taken
    ''' straight from the card.
    ''' </summary>
    Public Property CardState_Old() As Long
        Get
            Return Card.CardState_Old
        End Get
        Set(ByVal value As Long)
            Card.CardState_Old = value
        End Set
    End Property

    Public ReadOnly Property CardState_Current() As Long
        Get
            Return Card.CardState_Current
        End Get
    End Property

    Public Property ShutterCommand() As MiveViaCard.TShutterState
        Get
            ' The late-bound result is Object and is converted to the MiveViaCard enum here. A
            ' value outside the enum passes through unchecked.
            Return CType(Card.ShutterCommand, MiveViaCard.TShutterState)
        End Get
        Set(ByVal value As MiveViaCard.TShutterState)
            Card.ShutterCommand = value
        End Set
    End Property

    Public Property ShutterCommandOld() As MiveViaCard.TShutterState
        Get
            ' Uses the same enum conversion as ShutterCommand, with no range check.
            Return CType(Card.ShutterCommandOld, MiveViaCard.TShutterState)
        End Get
        Set(ByVal value As MiveViaCard.TShutterState)
            Card.ShutterCommandOld = value
        End Set
    End Property

    Public ReadOnly Property ShutterState() As MiveViaCard.TShutterState
        Get
            Return CType(Card.ShutterState, MiveViaCard.TShutterState)
        End Get
    End Property

    Public ReadOnly Property ShutterStateTxt() As String
        Get
            Return Card.ShutterStateTxt
        End Get
    End Property


    ''' <summary>
    ''' Shutter open, close and stop are separate CheckState values on the card, each read and
    ''' written independently.
    ''' </summary>
    Public Property ShutterOpen() As CheckState
        Get
            Return Card.ShutterOpen
        End Get
        Set(ByVal value As CheckState)
            Card.ShutterOpen = value
        End Set
    End Property

    Public Property ShutterClose() As CheckState
        Get
            Return Card.ShutterClose
        End Get
        Set(ByVal value As CheckState)
            Card.ShutterClose = value
        End Set
    End Property

    Public Property ShutterStop() As CheckState
        Get
            Return Card.ShutterStop
        End Get
        Set(ByVal value As CheckState)
            Card.ShutterStop = value
        End Set
    End Property

    ''' <summary>
    ''' Mirrors the shutter members for the roof, using the TRoofState enum and the same unchecked
    ''' conversion.
    ''' </summary>
    Public Property RoofCommand() As MiveViaCard.TRoofState
        Get
            Return CType(Card.RoofCommand, MiveViaCard.TRoofState)
        End Get
        Set(ByVal value As MiveViaCard.TRoofState)
            Card.RoofCommand = value
        End Set
    End Property

    Public Property RoofCommandOld() As MiveViaCard.TRoofState
        Get
            Return CType(Card.RoofCommandOld, MiveViaCard.TRoofState)
        End Get
        Set(ByVal value As MiveViaCard.TRoofState)
            Card.RoofCommandOld = value
        End Set
    End Property

    Public ReadOnly Property RoofState() As MiveViaCard.TRoofState
        Get
            Return CType(Card.RoofState, MiveViaCard.TRoofState)
        End Get
    End Property

    Public ReadOnly Property RoofStateTxt() As String
        Get
            Return Card.RoofStateTxt
        End Get
    End Property

    Public Property RoofOpen() As CheckState
        Get
            Return Card.RoofOpen
        End Get
        Set(ByVal value As CheckState)
            Card.RoofOpen = value
        End Set
    End Property

    Public Property RoofClose() As CheckState
        Get
            Return Card.RoofClose
        End Get
        Set(ByVal value As CheckState)
            Card.RoofClose = value
        End Set
    End Property

    Public Property RoofStop() As CheckState
        Get
            Return Card.RoofStop
        End Get
        Set(ByVal value As CheckState)
            Card.RoofStop = value
        End Set
    End Property

    ''' <summary>
    ''' The telescope, CCD, light and fan switches are CheckState values forwarded unchanged to the
    ''' card.
    ''' </summary>
    Public Property TelescopeOnOff() As CheckState
        Get
            Return Card.TelescopeOnOff
        End Get
        Set(ByVal value As CheckState)
            Card.TelescopeOnOff = value
        End Set
    End Property


    Public Property CCDOnOff() As CheckState
        Get
            Return Card.CCDOnOff
        End Get
        Set(ByVal value As CheckState)
            Card.CCDOnOff = value
        End Set
    End Property
    Public Property LightOnOff() As CheckState
        Get
            Return Card.LightOnOff
        End Get
        Set(ByVal value As CheckState)
            Card.LightOnOff = value
        End Set
    End Property
    Public Property FanOnOff() As CheckState
        Get
            Return Card.FanOnOff
        End Get
        Set(ByVal value As CheckState)
            Card.FanOnOff = value
        End Set
    End Property

    ''' <summary>
    ''' The counter number is a Byte here, while CardResetCounter and CardReadCounter take an
    ''' Integer. Late binding converts either type to what the card method declares.
    ''' </summary>
    Public Sub CardSetCounterDebounceTime(ByVal CounterNr As Byte, ByVal DebounceTime As Integer)
        'Set the debounce time for the counter given in ms

        Card.CardSetCounterDebounceTime(CounterNr, DebounceTime)
    End Sub

    Public Sub CardClearAllDigital()
        'Set all digital outputs to low
        Card.CardClearAllDigital()
    End Sub

    ''' <summary>
    ''' The channel is an output role, passed on unchanged for the card to turn into its own output
    ''' line.
    ''' </summary>
    Public Sub CardSetDigitalChannel(ByVal Channel As MiveViaCard.TOutRole)
        'Set a digital output channel to high
        Card.CardSetDigitalChannel(Channel)
    End Sub

    Public Sub CardClearDigitalChannel(ByVal Channel As MiveViaCard.TOutRole)
        'Set a digital output channel to low
        Card.CardClearDigitalChannel(Channel)
    End Sub

    Public Sub setStateOutDigitalChannel(ByVal Channel As MiveViaCard.TOutRole, ByVal state As CheckState)
        'Set a digital output channel to the given state
        Card.setStateOutDigitalChannel(Channel, state)
    End Sub

    Public Sub CardResetCounter(ByVal CounterNr As Integer)

        Card.CardResetCounter(CounterNr)
    End Sub

    ''' <summary>
    ''' The late-bound result is converted to Integer on return; a value that cannot convert throws
    ''' an InvalidCastException.
    ''' </summary>
    Public Function CardReadCounter(ByVal CounterNr As Integer) As Integer
        'read counter value
        Return Card.CardReadCounter(CounterNr)


    End Function


End Class
