/* Stand-in for Windows Installer's msi.dll, which can't be had here: built as libmsi.so beside the exe. */

/* Every product counts as installed for this user (5): the browser stand-in needs no C++ runtime. */
int MsiQueryProductState(const char *product)
{
    (void)product;
    return 5;
}
