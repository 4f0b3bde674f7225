' Enumerates kinds of physical quantity as Short values 0 to 31, each numbered explicitly.
Namespace Einheiten
''' <summary>
''' Backed by Short, so converting from Integer narrows; an uninitialized field holds 0, which is
''' Undefiniert.
''' </summary>
Public Enum Maß As Short
    Undefiniert = 0
    Weg = 1
    Geschwindigkeit = 2
    Beschleunigung = 3
    Ruck = 4
    Zeit = 5
    Winkel = 6
    Wirkungsgrad = 7
    Leistung = 8
    Masse = 9
    Kraft = 10
    LineareSteifigkeit = 11
    Verdrehspiel = 12
    Temperatur = 13
    Drehzahl = 14
    Länge = 15
    Dichte = 16
    Trägheit = 17
    Drehmoment = 18
    Drehsteifigkeit = 19
    Spannung = 20
    Winkelbeschleunigung = 21
    Winkelruck = 22
    Anzahl = 23
    Energie = 24
    Strom = 25
    SteigungProUmdrehung = 26
    Lebensdauer = 27
    Drehmomentkonstante = 28
    Eigenfrequenz = 29
    Dimensionslos = 30
    Schleifenindex = 31

End Enum
End Namespace
