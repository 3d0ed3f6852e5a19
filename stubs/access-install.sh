#!/bin/sh
# Stand-in for a Microsoft Access install, which these machines do not have. It does what an
# install does for ApprouveDossier and no more: it creates the key
# HKEY_CURRENT_USER\Software\Microsoft\Office\<version>\Access\Security\Trusted Locations
# in the registry that Mono serves (folders under ~/.mono/registry/CurrentUser, names in lower
# case). Usage: sh stubs/access-install.sh 12.0|14.0|15.0|16.0
set -e
case "$1" in
    12.0|14.0|15.0|16.0) ;;
    *) echo "usage: $0 12.0|14.0|15.0|16.0" >&2; exit 2 ;;
esac
mkdir -p "$HOME/.mono/registry/CurrentUser/software/microsoft/office/$1/access/security/trusted locations"
