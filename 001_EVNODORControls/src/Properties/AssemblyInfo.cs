using System.Runtime.CompilerServices;

// The tests drive the View forms through their controls, which are internal as designer fields.
[assembly: InternalsVisibleTo("EVNODORControls.Tests")]
