using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
    /// <summary>
    /// Имеет навыки наследуемой формы от мега-мощного класса XForm и функции SetFormSettings
    /// </summary>
    public partial class ExtendedForm : Form
    {
        /// <summary>
        /// Конструктор по умолчанию
        /// </summary>
        public ExtendedForm() => InitializeComponent();

        /// <summary>
        /// Устанавливает размер и позиционирование формы. Не обращает внимания, форму в колючую проволоку засунули, или форма в пределах видимости.
        /// </summary>
        /// <param name="width">Необходимая ширина формы</param>
        /// <param name="height">Необходимая высота формы</param>
        /// <param name="left">Координата левого верхнего угла по оси Х</param>
        /// <param name="top">Координата левого верхнего угла по оси Y</param>
        /// <param name="monitorWidth">Ширина монитора</param>
        /// <param name="monitorHeight">Высота монитора</param>
        /// <param name="monitorCount">Количество мониторов</param>
        /// <returns>Возвращает True, если не получилось, False в противном случае</returns>
        public bool SetFormSettings(int width, int height, int left, int top, int monitorWidth, int monitorHeight, int monitorCount)
        {
            // True means failure: any exception is swallowed and reported only through this flag.
            var result = false;

            try
            {
                // Only resizable borders take the requested size; other forms keep their size and
                // are just moved.
                if (FormBorderStyle == FormBorderStyle.Sizable || FormBorderStyle == FormBorderStyle.SizableToolWindow)
                {
                    Height = height;
                    Width = width;

                    // The monitors stand side by side: the limit is monitor width times count and
                    // one monitor's height. Past it, the form is centred on one monitor, e.g. 1920
                    // wide and width 800 gives 960 - 400 = 560.
                    if ((left + width > monitorWidth * monitorCount) || (top + height > monitorHeight))
                        Location = new System.Drawing.Point(System.Convert.ToInt32(monitorWidth * 0.5 - (width * 0.5)), System.Convert.ToInt32(monitorHeight * 0.5 - (height * 0.5)));
                    else
                        Location = new System.Drawing.Point(left, top);
                }
                else
                    Location = new System.Drawing.Point(left, top);

                //проверка и немного исправления на всякий случай
                if (Location.X > monitorWidth * monitorCount || Location.Y > monitorHeight)
                {
                    // This second guard also covers forms that are not resizable, and it centres
                    // by the requested width and height rather than the current size.
                    var newLeft = monitorWidth * 0.5 - (width * 0.5);
                    var newTop = monitorHeight * 0.5 - (height * 0.5);
                    Location = new System.Drawing.Point(System.Convert.ToInt32(newLeft), System.Convert.ToInt32(newTop));
                }
            }
            catch
            {
                result = true;
            }

            return result;
        }

        public bool SetFormSettings(int monitorWidth, int monitorHeight)
        {
            var result = false;

            try
            {
                // Centres on the current size, e.g. 1080 high and Height 290 gives 540 - 145 =
                // 395. Convert.ToInt32 rounds halves to even.
                var newLeft = monitorWidth * 0.5 - (Width * 0.5);
                var newTop = monitorHeight * 0.5 - (Height * 0.5);
                Location = new System.Drawing.Point(System.Convert.ToInt32(newLeft), System.Convert.ToInt32(newTop));
            }
            catch
            {
                result = true;
            }

            return result;
        }
    }
}
