Imports welvitec

Namespace App.Versioning

Module BettingEngine
    Public LastNumbers As Integer()
    Public DefaultLevel As Integer = 4
    Public CurrentNumbers As Integer() = {-1}
    Public PlayedNumbers As New List(Of Integer)
    Public CurrentStake As Integer = 1
    Public NumberAssociations As New Dictionary(Of Integer, List(Of Integer))
    Public Class StrategyDefinition
        Public Property NomStrategie As String
        Public Property Associations As Dictionary(Of Integer, List(Of Integer))
    End Class
    Public Sub AddNumbersFromAssociation(nombre As Integer)

        If NumberAssociations.ContainsKey(nombre) Then
            CurrentNumbers = NumberAssociations(nombre).ToArray()
        Else
            CurrentNumbers = {}
        End If

        For Each premiereVal As Integer In CurrentNumbers

            If premiereVal >= 0 AndAlso Not PlayedNumbers.Contains(premiereVal) Then
                If PlayedNumbers.Count >= Form1.nbTableauPlein Then
                    Exit For
                End If
                PlayedNumbers.Add(premiereVal)
            End If
        Next
    End Sub


    Public Function RemoveNumber(nb As Integer) As Boolean

        If PlayedNumbers.Contains(nb) Then
            PlayedNumbers.Remove(nb)

            Form1.lblnotification.Text = Localization.StringTable.CachedText069() & PlayedNumbers.Count
            Return True
        Else

            Return False
        End If


    End Function

    Public Sub LoadAssociationsFromGrid()

        NumberAssociations.Clear()

        For Each row As DataGridViewRow In Form1.dgvCustom.Rows
            If Not row.IsNewRow Then
                Dim numero As Integer = Convert.ToInt32(row.Cells(0).Value)
                Dim suivants As String = If(row.Cells(1).Value Is Nothing, Localization.StringTable.CachedText090(), row.Cells(1).Value.ToString())

                Dim listeSuivants As New List(Of Integer)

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

    Public Function ComputeStake(nb_mise As Integer, Miseinitiale As Integer, GainInitial As Integer, EllargirDe As Integer) As Integer
        Dim avant = nb_mise
        While (nb_mise * Miseinitiale + GainInitial) / (nb_mise * EllargirDe) >= 0.99999
            nb_mise = nb_mise + avant
        End While

        CurrentStake = nb_mise
        Dim calc As Integer = (CurrentStake * EllargirDe) - GainInitial - (Miseinitiale * CurrentStake)

        While calc < 1
            CurrentStake = CurrentStake + avant
            calc = (CurrentStake * EllargirDe) - GainInitial - (Miseinitiale * CurrentStake)
        End While

        Form1.miseCumulee = Form1.miseCumulee + CurrentStake * Miseinitiale
        Form1.lblMiseCumulée.Text = Form1.miseCumulee.ToString
        Return CurrentStake
    End Function

End Module

End Namespace
