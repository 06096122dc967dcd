// Stands in for Microsoft SQL Server (not available on this machine): an error sent to the client as an ERROR token.
namespace SqlServerStandIn.Engine;

public sealed class SqlError : Exception
{
    public int Number { get; }
    public byte Severity { get; }
    public byte State { get; }
    public string Proc { get; set; } = "";
    public int Line { get; set; } = 1;

    public SqlError(int number, string message, byte severity = 16, byte state = 1) : base(message)
    {
        Number = number;
        Severity = severity;
        State = state;
    }

    public static SqlError Syntax(string message) => new(102, message, 15);
}
