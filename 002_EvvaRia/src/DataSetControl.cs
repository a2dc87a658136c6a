/*
 * Declares an internal class, DataSetControl, that has no members.
 */
using System.Windows.Forms;

namespace EvvaRia
{
    class DataSetControl
    {
    }
}
