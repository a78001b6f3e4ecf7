Imports welvitec

Namespace App.Versioning

''' <summary>
''' Shared state lives in module-level fields, so every caller in the program reads and changes the
''' same lists, dictionary and stake.
''' </summary>
Module BettingEngine
    Public LastNumbers As Integer()
    Public DefaultLevel As Integer = 4
    ''' <summary>
    ''' The single -1 entry is filtered out by the non-negative check in AddNumbersFromAssociation,
    ''' so it never reaches PlayedNumbers.
    ''' </summary>
    Public CurrentNumbers As Integer() = {-1}
    ''' <summary>
    ''' Ordered and kept free of duplicates by the Contains checks before each Add.
    ''' </summary>
    Public PlayedNumbers As New List(Of Integer)
    Public CurrentStake As Integer = 1
    ''' <summary>
    ''' Rebuilt from the grid by LoadAssociationsFromGrid and read by AddNumbersFromAssociation.
    ''' </summary>
    Public NumberAssociations As New Dictionary(Of Integer, List(Of Integer))
    Public Class StrategyDefinition
        Public Property NomStrategie As String
        Public Property Associations As Dictionary(Of Integer, List(Of Integer))
    End Class
    ''' <summary>
    ''' CurrentNumbers is always replaced, with an empty array if nombre has no entry. New numbers
    ''' are then appended until PlayedNumbers reaches Form1.nbTableauPlein. Example: 5 maps to {3,
    ''' 7, 12}, PlayedNumbers is {7} and the cap is 2, so 3 is added, 7 is skipped and the loop
    ''' stops before 12.
    ''' </summary>
    Public Sub AddNumbersFromAssociation(nombre As Integer)

        If NumberAssociations.ContainsKey(nombre) Then
            CurrentNumbers = NumberAssociations(nombre).ToArray()
        Else
            CurrentNumbers = {}
        End If

        For Each numero As Integer In CurrentNumbers

            If numero >= 0 AndAlso Not PlayedNumbers.Contains(numero) Then
                ' The cap is checked only when a number would actually be added, so skipped
                ' duplicates do not end the loop early.
                If PlayedNumbers.Count >= Form1.nbTableauPlein Then
                    Exit For
                End If
                PlayedNumbers.Add(numero)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Removes the first occurrence only, which is enough because PlayedNumbers holds no
    ''' duplicates. On success the label shows a text followed by the remaining count.
    ''' </summary>
    Public Function RemoveNumber(nb As Integer) As Boolean

        If PlayedNumbers.Contains(nb) Then
            PlayedNumbers.Remove(nb)

            Form1.lblnotification.Text = Localization.StringTable.CachedText069() & PlayedNumbers.Count
            Return True
        Else

            Return False
        End If


    End Function

    ''' <summary>
    ''' Clears first, so rows deleted from the grid disappear from the associations. When two rows
    ''' share a key, the later row wins.
    ''' </summary>
    Public Sub LoadAssociationsFromGrid()

        NumberAssociations.Clear()

        For Each row As DataGridViewRow In Form1.dgvCustom.Rows
            If Not row.IsNewRow Then
                ' Convert.ToInt32 turns an empty (Nothing) cell into 0 and throws on non-numeric
                ' text.
                Dim numero As Integer = Convert.ToInt32(row.Cells(0).Value)
                Dim suivants As String = If(row.Cells(1).Value Is Nothing, Localization.StringTable.CachedText090(), row.Cells(1).Value.ToString())

                Dim listeSuivants As New List(Of Integer)

                ' Both commas and semicolons separate values. For example, "5; 12,40,5" becomes
                ' {5, 12}: 40 is outside 0 to 36 and the second 5 is a duplicate.
                Dim valeurs = suivants.Split(New Char() {","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
                For Each v In valeurs
                    Dim n As Integer
                    If Integer.TryParse(v.Trim(), n) AndAlso n >= 0 AndAlso n <= 36 AndAlso Not listeSuivants.Contains(n) Then
                        listeSuivants.Add(n)
                    End If
                Next

                NumberAssociations(numero) = listeSuivants
            End If
        Next


    End Sub

    ''' <summary>
    ''' Raises mise in steps of its starting value until a win on rapport pays more than this
    ''' round's stake plus cumulMises. Example: mise 1, 10 numbers, cumul 30, rapport 36 gives 40/36
    ''' ≥ 0.99999, so mise becomes 2. Then 50/72 ends the loop, and gainNet is 72 − 30 − 20 = 22.
    ''' </summary>
    Public Function ComputeStake(mise As Integer, nbNumerosJoues As Integer, cumulMises As Integer, rapport As Integer) As Integer
        Dim pas = mise
        ' The division yields a Double, so the ratio is not truncated.
        While (mise * nbNumerosJoues + cumulMises) / (mise * rapport) >= 0.99999
            mise = mise + pas
        End While

        CurrentStake = mise
        Dim gainNet As Integer = (CurrentStake * rapport) - cumulMises - (nbNumerosJoues * CurrentStake)

        ' Guarantees a net gain of at least 1, again in steps of the original stake.
        While gainNet < 1
            CurrentStake = CurrentStake + pas
            gainNet = (CurrentStake * rapport) - cumulMises - (nbNumerosJoues * CurrentStake)
        End While

        ' The stake for every played number is added to the running total shown on the form.
        Form1.miseCumulee = Form1.miseCumulee + CurrentStake * nbNumerosJoues
        Form1.lblMiseCumulée.Text = Form1.miseCumulee.ToString
        Return CurrentStake
    End Function

End Module

End Namespace
