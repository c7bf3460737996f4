''' <summary>
''' Holds a list of X/Y points and computes descriptive statistics of the Y values, plus a histogram
''' of 50 equal classes with one class for values outside them. AddItem keeps running sums, the sum
''' of squares and the extremes current; RemoveItem rebuilds them by rescanning. Both clear the
''' cached mean deviation, variance and standard deviation, so the next request recomputes them.
''' Derived figures chain: CV, Errore_Standard, Q95, Q99 and Gaussiana go through
''' Deviazione_Standard, which goes through Varianza. ComputeIstogramma fills the class table read
''' by the Istog properties and GetIstogItem.
''' </summary>
Public Class clsPoints

    Public Class CollectionItem
        Public X As Double
        Public Y As Double
    End Class

    ''' <summary>
    ''' Number of equal-width classes between 0 and the maximum passed to ComputeIstogramma.
    ''' </summary>
    Private Const ISTOSLICE As Integer = 50

    Private MyCollection As Collection
    Private MyCollectionItem As New CollectionItem
    ''' <summary>
    ''' Column 0 holds class lower bounds and column 1 counts; ComputeIstogramma writes rows 0 to
    ''' 51, and rows 52 and 53 stay 0.
    ''' </summary>
    Private aVal(ISTOSLICE + 3, 1) As Double

    Private IstogX As Double
    Private IstogY As Double
    Private IstogXMin As Integer
    Private IstogXMax As Integer
    Private IstogXValMin As Double
    Private IstogXValMax As Double
    Private IstogXStep As Double
    Private IstogYValMax As Integer
    Private IstogULim As Double
    Private IstogXLabels(0) As String

    ''' <summary>
    ''' Running sums of X, Y and Y squared, which let the means and Varianza avoid a pass over the
    ''' list.
    ''' </summary>
    Private XTotal As Double
    Private YTotal As Double
    Private YTotal2 As Double
    ''' <summary>
    ''' Start at the opposite extremes so the first point replaces them; with no points XMin returns
    ''' Double.MaxValue and XMax Double.MinValue.
    ''' </summary>
    Private XMinn As Double
    Private YMinn As Double
    Private XMaxx As Double
    Private YMaxx As Double

    ''' <summary>
    ''' Each flag marks its cached value as valid; Initialize, AddItem and RemoveItem clear them.
    ''' </summary>
    Private bYDevMed As Boolean
    Private YDevMed As Double
    Private bYVarianza As Boolean
    Private YVarianza As Double
    Private bYDevStand As Boolean
    Private YDevStand As Double

    ReadOnly Property IstogLabels() As String()
        Get
            Return IstogXLabels
        End Get
    End Property

    ReadOnly Property I_XStep() As Double
        Get
            Return IstogXStep
        End Get
    End Property

    Property I_XULim() As Double
        Set(ByVal Value As Double)
            IstogULim = Value
        End Set
        Get
            Return IstogULim
        End Get
    End Property

    ReadOnly Property I_XValMin() As Double
        Get
            Return IstogXValMin
        End Get
    End Property

    ReadOnly Property I_XValMax() As Double
        Get
            Return IstogXValMax
        End Get
    End Property

    ReadOnly Property I_XPointMin() As Integer
        Get
            Return IstogXMin
        End Get
    End Property

    ReadOnly Property I_XPointMax() As Integer
        Get
            Return IstogXMax
        End Get
    End Property

    ReadOnly Property I_YValMax() As Integer
        Get
            Return IstogYValMax
        End Get
    End Property

    ReadOnly Property IstogItemX() As Double
        Get
            Return IstogX
        End Get
    End Property

    ReadOnly Property IstogItemY() As Double
        Get
            Return IstogY
        End Get
    End Property

    Public ReadOnly Property CurrentItem() As clsPoints.CollectionItem
        Get
            Return MyCollectionItem
        End Get
    End Property

    Public Sub Initialize()
        MyCollection.Clear()
        XTotal = 0
        YTotal = 0
        YTotal2 = 0
        XMinn = Double.MaxValue
        YMinn = Double.MaxValue
        XMaxx = Double.MinValue
        YMaxx = Double.MinValue

        bYDevMed = False
        bYVarianza = False
        bYDevStand = False

    End Sub

    Public Sub AddItem(ByVal pX As Double, ByVal pY As Double)
        ' The local shadows the shared field, so adding leaves CurrentItem unchanged.
        Dim MyCollectionItem As New CollectionItem

        Try

            bYDevMed = False
            bYVarianza = False
            bYDevStand = False

            MyCollectionItem.X = pX
            MyCollectionItem.Y = pY

            MyCollection.Add(MyCollectionItem, , , )

            XTotal += pX
            YTotal += pY
            YTotal2 += pY * pY
            If pX < XMinn Then XMinn = pX
            If pX > XMaxx Then XMaxx = pX
            If pY < YMinn Then YMinn = pY
            If pY > YMaxx Then YMaxx = pY

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub RemoveItem(ByVal iIndex As Integer)
        Dim MyCollectionItem As New CollectionItem

        Try
            bYDevMed = False
            bYVarianza = False
            bYDevStand = False

            ' Removal is by 1-based position; because a minimum or maximum cannot be undone by
            ' subtraction, every total is rebuilt from the remaining points.
            MyCollection.Remove(iIndex)

            XTotal = 0
            YTotal = 0
            YTotal2 = 0
            XMinn = Double.MaxValue
            YMinn = Double.MaxValue
            XMaxx = Double.MinValue
            YMaxx = Double.MinValue

            For iCounter As Integer = 1 To MyCollection.Count
                ' The rescan goes through the shared field, so afterwards CurrentItem holds the
                ' last remaining point.
                Me.MyCollectionItem = MyCollection.Item(iCounter)
                XTotal += Me.MyCollectionItem.X
                YTotal += Me.MyCollectionItem.Y
                YTotal2 += Me.MyCollectionItem.Y * Me.MyCollectionItem.Y
                If Me.MyCollectionItem.X < XMinn Then XMinn = Me.MyCollectionItem.X
                If Me.MyCollectionItem.X > XMaxx Then XMaxx = Me.MyCollectionItem.X
                If Me.MyCollectionItem.Y < YMinn Then YMinn = Me.MyCollectionItem.Y
                If Me.MyCollectionItem.Y > YMaxx Then YMaxx = Me.MyCollectionItem.Y
            Next

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Function Count() As Integer
        Return MyCollection.Count
    End Function

    Public Function GetItem(ByVal iIndex As Integer) As Boolean

        Try

            ' Positions are 1-based; an out-of-range index gives a point at (0, 0) and False.
            MyCollectionItem = MyCollection.Item(iIndex)
            Return True

        Catch ex As Exception

            MyCollectionItem = New CollectionItem
            MyCollectionItem.X = 0
            MyCollectionItem.Y = 0

            Return False

        End Try


    End Function

    Public Sub New()
        MyCollection = New Collection
        Initialize()
    End Sub

    'Fornisce il valore minimo fra le ascisse
    Public Function XMin() As Double
        Return XMinn
    End Function

    'Fornisce il valore minimo fra le ordinate
    Public Function YMin() As Double
        Return YMinn
    End Function

    'Fornisce il valore massimo fra le ascisse
    Public Function XMax() As Double
        Return XMaxx
    End Function

    'Fornisce il valore massimo fra le ordinate
    Public Function YMax() As Double
        Return YMaxx
    End Function

    'Fornisce la media delle ascisse
    Public Function XMedio() As Double
        ' With no points this is 0/0 on Doubles and yields NaN rather than throwing.
        Return XTotal / MyCollection.Count
    End Function

    'Fornisce la media delle ordinate
    Public Function YMedio() As Double
        YMedio = YTotal / MyCollection.Count
    End Function

    'Fornisce la media degli scarti delle ordinate
    Public Function Deviazione_Media() As Double
        Dim Deviazione As Double = 0
        Dim Media As Double = YMedio()

        If bYDevMed Then Return YDevMed

        ' Mean absolute deviation: for Y values 2 and 4 the mean is 3, both deviations are 1, so
        ' the result is 1.
        For iCounter As Integer = 1 To MyCollection.Count
            MyCollectionItem = MyCollection.Item(iCounter)
            Deviazione += Math.Abs(MyCollectionItem.Y - Media)
        Next
        Deviazione = Deviazione / MyCollection.Count

        bYDevMed = True
        YDevMed = Deviazione

        Return Deviazione
    End Function

    'Fornisce la media degli scarti in percentuale rispetto alla media
    Public Function DeviazioneMediaPercentuale() As Double
        Dim Risultato As Double = 0
        Dim Media As Double = YMedio()
        Dim dTemp As Double

        dTemp = Deviazione_Media()
        ' A nonzero mean converts to True; a zero mean gives 0 instead of dividing. For the 2, 4
        ' example, 1 / 3 * 100 gives 33.33.
        If Media Then
            Risultato = dTemp / Media * 100
        Else
            Risultato = 0
        End If

        Return Risultato
    End Function

    'Fornisce la varianza delle ordinate
    Public Function Varianza() As Double
        Dim Risultato As Double = 0
        Dim Media As Double = YMedio()

        If bYVarianza Then Return YVarianza

        ' Population variance as mean of squares minus squared mean: for 2 and 4, 20 / 2 - 9 = 1.
        Risultato = YTotal2 / MyCollection.Count - Media * Media

        bYVarianza = True
        YVarianza = Risultato

        Return Risultato

    End Function

    'Fornisce la deviazione standard delle ordinate
    Public Function Deviazione_Standard() As Double
        Dim Risultato As Double

        If bYDevStand Then Return YDevStand

        ' A single point returns 0 without filling the cache, which avoids dividing by zero below.
        If MyCollection.Count = 1 Then Return 0

        ' Scales the population variance by n / (n - 1) to the sample variance: for 2 and 4, 1 * 2
        ' / 1 = 2, whose square root is about 1.414.
        Risultato = Varianza() * MyCollection.Count / (MyCollection.Count - 1)
        Risultato = Math.Sqrt(Risultato)

        bYDevStand = True
        YDevStand = Risultato

        Return Risultato

    End Function
    'Fornisce il coefficente di variabilita' (in percentuale) delle ordinate
    Public Function CV() As Double
        Dim Risultato As Double = 0
        Dim Media As Double = YMedio()
        Dim StdDev As Double = Deviazione_Standard()

        If Media Then
            ' With the example values, 1.414 / 3 * 100 gives about 47.14.
            Risultato = StdDev / Media * 100
        Else
            Risultato = 0
        End If

        Return Risultato

    End Function

    'Fornisce l'errore standard
    Public Function Errore_Standard() As Double
        Dim Risultato As Double = 0
        Dim Deviazione As Double = Deviazione_Standard()

        ' For the two-point example, 1.414 / √2 = 1.
        Risultato = Deviazione / Math.Sqrt(MyCollection.Count)

        Return Risultato

    End Function

    'Fornisce l'intervallo di variabilita' (in percentuale)
    Public Function Range_Standard() As Double
        Dim Risultato As Double = 0
        Dim Media As Double = YMedio()

        If Media Then
            ' Spread between largest and smallest Y as a percentage of the mean: (4 - 2) / 3 * 100
            ' = 66.67.
            Risultato = (YMax() - YMin()) / Media * 100
        Else
            Risultato = 0
        End If

        Return Risultato

    End Function

    'Fornisce l'intervallo delle ordinate avente al proprio interno il 95% delle misurazioni
    Public Function Q95() As Double
        Dim dErrore As Double = Errore_Standard()

        ' 1.96 is the two-sided 95% factor of the standard normal distribution, so a standard
        ' error of 1 gives 1.96; Q99 uses 2.58 the same way.
        Dim Risultato As Double = 1.96 * dErrore

        Return Risultato

    End Function

    'Fornisce l'intervallo delle ordinate avente al proprio interno il 99% delle misurazioni
    Public Function Q99() As Double
        Dim dErrore As Double = Errore_Standard()

        Dim Risultato As Double = 2.58 * dErrore

        Return Risultato

    End Function

    'Fornisce l'intervallo (in percentuale) avente al proprio interno il 95% delle misurazioni
    Public Function Q95CV() As Double

        ' With CV 47.14 and two points, 1.96 * 47.14 / 2 = 46.2, and its square root is about
        ' 6.80.
        Dim Risultato As Double = Math.Sqrt(1.96 * CV() / MyCollection.Count)

        Return Risultato
    End Function

    'Fornisce l'intervallo (in percentuale) avente al proprio interno il 99% delle misurazioni
    Public Function Q99CV() As Double

        Dim Risultato As Double = Math.Sqrt(2.58 * CV() / MyCollection.Count)

        Return Risultato

    End Function

    'Fornisce il valore della distribuzione gaussiana relativa
    Public Function Gaussiana(ByVal sPoint As Double) As Double
        Dim Risultato As Double
        Dim Esponente As Double
        Dim Dev As Double
        Dim Temp As Double
        Dim Media As Double


        Dev = Deviazione_Standard()
        Media = YMedio()
        ' Esponente is 2σ², so the result is the normal density exp(-(x-μ)²/2σ²) / √(2πσ²); at x
        ' equal to the mean with σ = 1.414 it is 1/√(4π), about 0.282.
        Esponente = 2 * (Dev ^ 2)
        Temp = (sPoint - Media) ^ 2

        Risultato = Math.E ^ (-Temp / Esponente)
        Temp = (1 / Math.Sqrt(Esponente * Math.PI))
        Risultato = Risultato * Temp


        Return Risultato

    End Function

    'Calcola e restituisce i valori di un istogramma
    Public Sub ComputeIstogramma(ByVal MaxVal As Double)
        Dim iCounter As Integer

        ' An empty list leaves the results of the previous call in place.
        If MyCollection.Count < 1 Then
            Exit Sub
        End If

        Dim Value As Double
        Dim dCounter As Integer
        Dim MinKey As Integer

        dCounter = 0
        Value = 0

        ' For MaxVal 10 the step is 0.2, so the bounds run 0.00, 0.20, … up to 10.20 in row 51.
        IstogXStep = MaxVal / Istoslice

        For iCounter = 0 To ISTOSLICE + 1
            ' Bounds are rounded to two decimals through Format and converted back implicitly,
            ' matching the rounding applied to each value.
            aVal(iCounter, 0) = Format((IstogXStep * iCounter), "#0.00")
            aVal(iCounter, 1) = 0
        Next

        IstogXMin = Int32.MaxValue
        IstogXMax = Int32.MinValue

        'Recupera dalla lista gli elementi da porre in ogni classe o range
        'e calcolare quanti risultano inclusi
        'Alla fine del ciclo saranno disponibili i valori delle classi e di quanti individui sono inclusi
        For iCounter = 1 To MyCollection.Count
            MyCollectionItem = MyCollection(iCounter)

            ' Rounded the same way as the bounds, so 3.468 is compared as 3.47.
            Value = Format(MyCollectionItem.Y, "#0.00")

            'In quale classe contarlo?
            MinKey = 0
            ' Class 51 is the default for values that fit no range: negatives, values at or above
            ' the row-51 bound, and every value when MaxVal is 0.
            MinKey = Istoslice + 1
            For dCounter = 0 To ISTOSLICE + 1
                ' Picks the first class whose half-open range holds the value: with step 0.2, 3.47
                ' lands in class 17 because 3.40 ≤ 3.47 < 3.60.
                If Value >= aVal(dCounter, 0) AndAlso _
                     Value < aVal(dCounter + 1, 0) Then
                    MinKey = dCounter
                    Exit For
                End If
            Next

            'Assegna i valori della prima e dell'ultima Classe
            If MinKey < IstogXMin Then IstogXMin = MinKey
            If MinKey > IstogXMax Then IstogXMax = MinKey

            ' Lower bounds of the lowest and highest class used so far; for class 51 this is the
            ' row-51 bound, not the value itself.
            IstogXValMax = aVal(IstogXMax, 0)
            IstogXValMin = aVal(IstogXMin, 0)

            '... e poi la conta
            aVal(MinKey, 1) += 1
        Next

        'Crea la collezione delle labels e restituisce il valore massimo di ordinata
        ReDim IstogXLabels(0 To Istoslice + 2)
        ' Starting below any count makes the largest class count, even 0, the maximum; label 52
        ' reads "0.00" because that row's bound is never set.
        IstogYValMax = -1
        For dCounter = 0 To ISTOSLICE + 2
            IstogXLabels(dCounter) = Format((aVal(dCounter, 0)), "#0.00")
            If aVal(dCounter, 1) > IstogYValMax Then IstogYValMax = aVal(dCounter, 1)
        Next
    End Sub

    Public Sub GetIstogItem(ByVal iPoint As Integer)
        ' iPoint must lie within the array's rows 0 to 53; before any ComputeIstogramma call every
        ' row reads 0.
        IstogX = aVal(iPoint, 0)
        IstogY = aVal(iPoint, 1)
    End Sub

End Class
