#!/usr/bin/env bash
# Stand-in for the Windows host: creates in Mono's registry the keys that Windows always has and
# that the client opens without creating, and the Desktop folder that a session lists.
set -e
user="${HOME}/.mono/registry/CurrentUser"
machine="${MONO_REGISTRY_PATH:-/etc/mono/registry}/LocalMachine"
mkdir -p "$user/software/policies/microsoft" \
         "$user/software/microsoft/windows/currentversion/policies/system" \
         "$user/software/microsoft/internet explorer/typedurls" \
         "$machine/software/microsoft/windows/currentversion/policies" \
         "$machine/software/policies/microsoft" \
         "$machine/software/microsoft/windows/currentversion/run" \
         "$machine/software/interprinter" \
         "${HOME}/Desktop"
