' Keeps one shared list of numbers picked from draws and works out the stake for each bet block.
' LoadRow adds a drawn number's row to _pickedNumbers, up to the limit in Form1.nbTableauPlein.
' RemoveNumber takes a number back out. ComputeStake raises a multiplier until a win covers all
' stakes, then adds the stake to Form1.miseCumulee. All state is in public module fields, so every
' caller sees the same values.
Namespace Roulette
Module Wheel


    Public _rowBuffer() As Integer
    Public _columnCount As Integer = 4
    ''' <summary>
    ''' Starting at {-1} means the add loop skips this row through its num &gt;= 0 test until a draw
    ''' from 0 to 36 is loaded; any other number keeps the previous row.
    ''' </summary>
    Public _currentRow() As Integer = {-1}
    Public _pickedNumbers As New List(Of Integer) ' Liste des numéros tirés

#Region "Helpers"


    ''' <summary>
    ''' For 1 to 36 the row holds the four numbers with the same remainder when divided by 9, with
    ''' the drawn number first (5 gives 5, 14, 23, 32); only 0 maps to a row without itself.
    ''' </summary>
    Sub LoadRow(numero As Integer)
        ' Selon le numero tiré, le numéro adaptée apparaitra 4Fois dans le tableau

        Select Case numero


            Case 0
                _currentRow = {3, 27, 23, 36}
            Case 1
                _currentRow = {1, 10, 19, 28}
            Case 2
                _currentRow = {2, 11, 20, 29}
            Case 3
                _currentRow = {3, 12, 21, 30}
            Case 4
                _currentRow = {4, 13, 22, 31}
            Case 5
                _currentRow = {5, 14, 23, 32}
            Case 6
                _currentRow = {6, 15, 24, 33}
            Case 7
                _currentRow = {7, 16, 25, 34}
            Case 8
                _currentRow = {8, 17, 26, 35}
            Case 9
                _currentRow = {9, 18, 27, 36}
            Case 10
                _currentRow = {10, 1, 19, 28}
            Case 11
                _currentRow = {11, 20, 29, 2}
            Case 12
                _currentRow = {12, 21, 30, 3}
            Case 13
                _currentRow = {13, 22, 4, 31}
            Case 14
                _currentRow = {14, 23, 32, 5}
            Case 15
                _currentRow = {15, 6, 24, 33}
            Case 16
                _currentRow = {16, 25, 7, 34}
            Case 17
                _currentRow = {17, 8, 26, 35}
            Case 18
                _currentRow = {18, 9, 27, 36}
            Case 19
                _currentRow = {19, 10, 28, 1}
            Case 20
                _currentRow = {20, 2, 11, 29}
            Case 21
                _currentRow = {21, 3, 30, 12}
            Case 22
                _currentRow = {22, 4, 13, 31}
            Case 23
                _currentRow = {23, 5, 32, 14}
            Case 24
                _currentRow = {24, 6, 33, 15}
            Case 25
                _currentRow = {25, 7, 34, 16}
            Case 26
                _currentRow = {26, 8, 35, 17}
            Case 27
                _currentRow = {27, 9, 36, 18}
            Case 28
                _currentRow = {28, 1, 10, 19}
            Case 29
                _currentRow = {29, 11, 2, 20}
            Case 30
                _currentRow = {30, 3, 12, 21}
            Case 31
                _currentRow = {31, 4, 22, 13}
            Case 32
                _currentRow = {32, 5, 14, 23}
            Case 33
                _currentRow = {33, 6, 15, 24}
            Case 34
                _currentRow = {34, 7, 25, 16}
            Case 35
                _currentRow = {35, 8, 26, 17}
            Case 36
                _currentRow = {36, 9, 27, 18}

        End Select
        ' Order matters near the limit: with {1} picked and nbTableauPlein = 3, LoadRow(19) adds
        ' 19 and 10, rejects 28 because the list is full, and skips 1 as a duplicate.
        For Each num In _currentRow
            If num >= 0 AndAlso Not _pickedNumbers.Contains(num) AndAlso _pickedNumbers.Count < spinlink.Form1.nbTableauPlein Then
                _pickedNumbers.Add(num)  ' Ajoute le numéro s'il n'est pas déjà dans le tableau
            End If
        Next

    End Sub
    ''' <summary>
    ''' The label is refreshed only when a number was removed; an absent number returns False.
    ''' </summary>
    Public Function RemoveNumber(numPasse As Integer) As Boolean
        If _pickedNumbers.Contains(numPasse) Then
            _pickedNumbers.Remove(numPasse)
            My.Forms.Form1.lblnotification.Text = "Numéros restants : " & _pickedNumbers.Count
            Return True

        End If


        Return False
    End Function

    Public _currentStake As Integer = 1

    ''' <summary>
    ''' multBingo is both start and step, so both loops end only if it is positive and Gain exceeds
    ''' miseparbloc.
    ''' </summary>
    Public Function ComputeStake(multBingo As Integer, miseparbloc As Integer, miseCumulee As Integer, Gain As Integer) As Integer
        ' Example: multBingo 1, miseparbloc 1, miseCumulee 40, Gain 36 gives (1+40)/36 ≈ 1.14, so
        ' the multiplier becomes 2. Then (2+40)/72 ≈ 0.58, net gain 72 − 40 − 2 = 30, stake 2, and
        ' the shared total grows from 40 to 42.
        Dim start As Integer = multBingo
        'Simulation du doublage de mise avant perte
        While (multBingo * miseparbloc + miseCumulee) / (multBingo * Gain) >= 0.99999
            multBingo = multBingo + start

        End While
        _currentStake = multBingo
        Dim GainParBloc = _currentStake * Gain - miseCumulee - miseparbloc * _currentStake
        While GainParBloc < 1
            _currentStake = _currentStake + start
            GainParBloc = _currentStake * Gain - miseCumulee - miseparbloc * _currentStake
        End While

        spinlink.Form1.miseCumulee = spinlink.Form1.miseCumulee + _currentStake * miseparbloc
        My.Forms.Form1.lblMiseCumulée.Text = spinlink.Form1.miseCumulee.ToString()
        Return _currentStake


    End Function


#End Region

End Module
End Namespace
