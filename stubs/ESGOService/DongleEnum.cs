// Stand-in for the licence server's type library ESGOEnumsLib: the login modes that 010's CModuleLogin passes.
namespace ESGOEnumsLib
{
    public enum DongleEnum
    {
        esgoLoginNoDemo = 0,
        esgoLoginDemo = 1
    }
}
