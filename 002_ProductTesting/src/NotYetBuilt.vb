' Transitional: the test forms that are not in the build yet, so FrmDetails compiles meanwhile.
' Each line goes when its form's own files come into the build.
