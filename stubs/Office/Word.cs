// Stands in for the Word interop namespace (Microsoft.Office.Interop.Word), which the code imports
// without naming any of its types.
namespace Microsoft.Office.Interop.Word
{
    public class Application { }
}
