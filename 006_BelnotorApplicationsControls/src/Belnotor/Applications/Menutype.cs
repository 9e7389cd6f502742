/*
 * Holds three fixed read-only short codes, View 0, Selection 1 and edit 2, each kept in a private
 * field that nothing in the class changes after construction.
 */
namespace Belnotor.Applications
{
    public class Menutype
    {
        short m_view = 0;
        public short View
        {
            get 
            {
                return m_view;
            }
        }
        short m_selection = 1;
        public short Selection
        {
            get
            {
                return m_selection;
            }
        }
        short m_edit = 2;
        public short edit
        {
            get
            {
                return m_edit;
            }
        }

    }
}
