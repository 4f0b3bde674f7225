using System.Text.Json.Serialization;
using NORROVIO.ApiContracts.Attributes;

namespace NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.Applikationen;

/// <summary>
///     Last Zeitpunktes (Lastkollektiv) im Request für die Applikation "Allgemeine Last"
/// </summary>
/// <param name="id">Lastkollektiv Id</param>
/// <param name="Type">Typ des zugrunde liegenden Lastprofils</param>
/// <param name="Input">Typ der Eingabe</param>
/// <param name="t">Zeitdauer [s]</param>
/// <param name="s">Linearer Weg [m]</param>
/// <param name="v_s">Geschwindigkeit am Anfang der Profilphase [m/s]</param>
/// <param name="v_e">Geschwindigkeit am Ende der Profilphase [m/s]</param>
/// <param name="a">Beschleunigung [m/s^2]</param>
/// <param name="a_peak">Spitzenbeschleunigung [m/s^2]</param>
/// <param name="j_sc">Ruck [m/s^3]</param>
/// <param name="j_abs">Spitzenruck [m/s^3]</param>
/// <param name="J_s">Rotatorische Beschleunigung [rad/s^2]</param>
/// <param name="J_e">Rotatorische Verzögerung [rad/s^2]</param>
/// <param name="T_s">Drehmoment bei Rotation im Uhrzeigersinn [Nm]</param>
/// <param name="T_e">Drehmoment bei Rotation gegen den Uhrzeigersinn [Nm]</param>
/// <param name="Fa_s">Axiale Kraft beim Antrieb [N]</param>
/// <param name="Fa_e">Axiale Kraft beim Abtrieb [N]</param>
/// <param name="Fr_s">Radiale Kraft beim Antrieb [N]</param>
/// <param name="Fr_e">Radiale Kraft beim Abtrieb [N]</param>
[CustomDisplayName("LoadSegment")]
public record AllgemeineLastZeitpunktRequest
{
    /// <summary>Lastkollektiv Id</summary>
    public required int id { get; init; }

    /// <summary>Typ des zugrunde liegenden Lastprofils</summary>
    public required Profiltyp Type { get; init; }

    /// <summary>Typ der Eingabe</summary>
    public required EingabeTyp Input { get; init; }

    /// <summary>Zeitdauer [s]</summary>
    public required double t { get; init; }

    /// <summary>Linearer Weg [m]</summary>
    public required double s { get; init; }

    /// <summary>Geschwindigkeit am Anfang der Profilphase [m/s]</summary>
    public required double v_s { get; init; }

    /// <summary>Geschwindigkeit am Ende der Profilphase [m/s]</summary>
    public required double v_e { get; init; }

    /// <summary>Beschleunigung [m/s^2]</summary>
    public required double a { get; init; }

    /// <summary>Spitzenbeschleunigung [m/s^2]</summary>
    public required Beschleunigungsart a_peak { get; init; }

    /// <summary>Ruck [m/s^3]</summary>
    public required double j_sc { get; init; }

    /// <summary>Spitzenruck [m/s^3]</summary>
    public required double j_abs { get; init; }

    /// <summary>Rotatorische Beschleunigung [rad/s^2]</summary>
    public required double J_s { get; init; }

    /// <summary>Rotatorische Verzögerung [rad/s^2]</summary>
    public required double J_e { get; init; }

    /// <summary>Drehmoment bei Rotation im Uhrzeigersinn[Nm]</summary>
    public required double T_s { get; init; }

    /// <summary>Drehmoment bei Rotation gegen den Uhrzeigersinn [Nm]</summary>
    public required double T_e { get; init; }

    /// <summary>Axiale Kraft beim Antrieb [N]</summary>
    public required double Fa_s { get; init; }

    /// <summary>Axiale Kraft beim Abtrieb [N]</summary>
    public required double Fa_e { get; init; }

    /// <summary>Radiale Kraft beim Antrieb [N]</summary>
    public required double Fr_s { get; init; }

    /// <summary>Radiale Kraft beim Abtrieb [N]</summary>
    public required double Fr_e { get; init; }
}
