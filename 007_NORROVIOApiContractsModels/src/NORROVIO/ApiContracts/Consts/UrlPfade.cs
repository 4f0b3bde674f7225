/*
 * Constants for URL path segments; only v1Calculation contains slashes, and the others are single
 * segments.
 */
#nullable enable

namespace NORROVIO.ApiContracts.Consts;

public class UrlPfade
{
    public const string Auth = "auth";
    public const string v1Calculation = "api/v1/calculation";
    public const string Login = "login";
    public const string Refresh = "refresh";
    public const string DriveTrain = "drivetrain";
    public const string Gearbox = "gearbox";
    public const string Gearboxes = "gearboxes";
    public const string Torque = "torque";
}
