/*
 * Describes one numbered point in time of a load sequence as an immutable record of sixteen
 * required values, including time, slip, speed, temperature, torque, inertia, forces, lengths,
 * power and energy. None of them has a JsonPropertyName, so their JSON names follow the property
 * names and any naming policy in use.
 */
using System.Diagnostics.CodeAnalysis;
using NORROVIO.ApiContracts.Attributes;

namespace NORROVIO.ApiContracts.Models.GetriebeKalkulation;

[CustomDisplayName("LoadCycle")]
public record GetriebeZeitpunktRequest
{
    public required int id { get; init; }
    public required double t { get; init; }         //[s]
    /// <summary>
    /// The range given in this comment is not enforced anywhere in this record.
    /// </summary>
    public required double s { get; init; }         //Schlupf     [0,...,1]
    public required double n { get; init; }         //UPM
    public required double a { get; init; }         //Umgebungstemperatur in °C
    public required double j { get; init; }         //Operating_Situation_Nr. 
    public required double Tp { get; init; }        //kNm
    public required double Jp { get; init; }        //kgm2
    public required double Cp { get; init; }        //ku
    public required double FrX { get; init; }       //kN
    public required double FrY { get; init; }       //kN
    public required double Fa { get; init; }        //kN
    public required double lA { get; init; }        //m
    public required double lR { get; init; }        //m
    public required double P { get; init; }         //W
    public required double Q { get; init; }         //J
    
    /// <summary>
    /// Copies all sixteen values one by one. A property added later must be copied here as well, or
    /// records made with with-expressions will leave it at its default.
    /// </summary>
    [SetsRequiredMembers]
    protected GetriebeZeitpunktRequest(GetriebeZeitpunktRequest original)
    {
        id = original.id;
        t = original.t;
        s = original.s;
        n = original.n;
        a = original.a;
        j = original.j;
        Tp = original.Tp;
        Jp = original.Jp;
        Cp = original.Cp;
        FrX = original.FrX;
        FrY = original.FrY;
        Fa = original.Fa;
        lA = original.lA;
        lR = original.lR;
        P = original.P;
        Q = original.Q;
    }
    
    public GetriebeZeitpunktRequest() { }
}
