using System;

namespace PELNOVAN.Ext;

/// <summary>
/// Exceptions which wrap an Error can be of this type.
/// </summary>
[Serializable]
public class HandledException : Exception
{
    /// <summary>
    /// Captured when the exception is constructed, not when thrown, so it also holds for reported
    /// exceptions that are never thrown.
    /// </summary>
    public override string StackTrace { get; } = Environment.StackTrace;

    /// <summary>
    /// Initializes a new instance of the HandledException class with a specified error
    /// message and a reference to the inner exception that is the cause of this
    /// exception.
    /// </summary>
    /// <param name="msg"></param>
    /// <param name="inner"></param>
    public HandledException(string msg, Exception? inner) : base(msg, inner) { }
}
