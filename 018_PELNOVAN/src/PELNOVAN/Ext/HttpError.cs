/*
 * Error for a failed HTTP access: Format writes the status and resource, and when Content holds a
 * body adds a colon and the body on the next line. PrintMembers lists Resource, Status and Content
 * in ToString.
 */
using System.Net;
using System.Text;

namespace PELNOVAN.Ext
{
    public record HttpError(string Resource, HttpStatusCode Status, Option<string> Content) : Error
    {
        public override void Format(System.IO.TextWriter writer)
        {
            writer.Write($"HTTP Error {Status} accessing '{Resource}'");
            if (Content.Try(out var c)) {
                writer.WriteLine(":");
                writer.WriteLine(c);
            } else writer.WriteLine();
        }

        protected override bool PrintMembers(StringBuilder builder)
        {
            if (base.PrintMembers(builder)) builder.Append(", ");
            builder.Append("Resource = ");
            builder.Append(Resource);
            builder.Append(", Status = ");
            builder.Append(Status.ToString());
            builder.Append(", Content = ");
            builder.Append(Content.ToString());
            return true;
        }
    }
}
