// Stands in for the ComponentOne namespaces that NORROVIO (002) and Nova.UI (001) import but whose members
// they do not call: C1.C1Report / C1.Win.C1Report (report engine), C1.Win.C1FlexGrid (grid), C1.C1Excel
// (workbook) and C1.Util.Win. Each holds its main type only, so the imports resolve. Own code.
namespace C1.C1Report
{
    /// <summary>The report component; nothing of it is called.</summary>
    public class C1Report : System.ComponentModel.Component
    {
    }
}

namespace C1.Win.C1Report
{
    /// <summary>The report component of the Windows assembly; nothing of it is called.</summary>
    public class C1Report : System.ComponentModel.Component
    {
    }
}

namespace C1.Win.C1FlexGrid
{
    /// <summary>The flex grid, on a DataGridView; nothing beyond the DataGridView is called.</summary>
    public class C1FlexGrid : System.Windows.Forms.DataGridView
    {
    }
}

namespace C1.C1Excel
{
    /// <summary>The workbook; nothing of it is called.</summary>
    public class C1XLBook
    {
    }
}

namespace C1.Util.Win
{
    /// <summary>Windows helpers; nothing of them is called.</summary>
    public static class WinApi
    {
    }
}
