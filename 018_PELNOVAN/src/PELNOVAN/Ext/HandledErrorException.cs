using System;

namespace PELNOVAN.Ext;

/// <summary>
/// Represents an HandledException which wraps NV.Ext.Error
/// </summary>
[Serializable]
public sealed class HandledErrorException : HandledException
{
    Error _error;

    /// <summary>
    /// Initializes a new instance of the HandledErrorException class with the NV.Ext.Error.
    /// </summary>
    /// <param name="error"></param>
    public HandledErrorException(Error error) : base(string.Empty, null)
    {
        // The base message is empty; Message is built from the Error on demand instead.
        _error = error;
    }

    /// <summary>
    /// Gets The NV.Ext.Error associated with this HandledErrorException
    /// </summary>
    public Error Error => _error;


    string? _message;

    /// <summary>
    /// Computed once and cached; later changes to the Error's text are not reflected.
    /// </summary>
    public override string Message => _message ??= _error.ToString();
}
