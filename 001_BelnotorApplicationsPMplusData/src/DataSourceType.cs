/*
 * Defines two data source kinds, System and User.
 */
namespace Belnotor.Applications.PMplus.Data
{
    public enum DataSourceType { System, User }
}
