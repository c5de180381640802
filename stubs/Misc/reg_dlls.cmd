#!/bin/sh
# Stand-in for Misc\reg_dlls.cmd, the Windows script that the installer class starts to register
# the program's COM libraries. There is no COM under Mono (the point-of-sale interop is a managed
# library that the program references), so there is nothing to register: it only notes its start.
echo "reg_dlls.cmd: no COM libraries to register under Mono" >> "$(dirname "$0")/reg_dlls.log"
