''' <summary>
''' Puts MyRoof on a freshly opened "no Card" card, with no telescope and nothing pending.
''' </summary>
Module Fixtures

    Sub UseNoCard()
        MyRoof.m_scope = Nothing
        MyRoof.card = New CardIo
        MyRoof.card.Card_Select(CardIo.TCardTypes.stNoCard)
        MyRoof.card.CardOpen()
        MyRoof.Action = MiveViaCard.TAction.doNothing
        MyRoof.ScriptAction = 0
    End Sub

End Module
