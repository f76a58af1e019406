#!/bin/bash
# Stand-in for the domain controller of 005_InstallationSQLServer2014 (the directory where the
# installer creates the SQL Server service account): Debian's slapd on 127.0.0.1:3389, with its
# own configuration under .run/ldap and the base dc=exemple,dc=local. No bind is asked, as the
# logged-on administrator needs none on the domain. Idempotent: returns at once when it answers.
set -u
cd "$(dirname "$0")/../.."
run=$PWD/.run/ldap
url=ldap://127.0.0.1:3389/
base=dc=exemple,dc=local
answers() { ldapsearch -x -H "$url" -b "$base" -s base >/dev/null 2>&1; }
answers && exit 0
mkdir -p "$run/data"
cat > "$run/slapd.conf" <<CONF
include /etc/ldap/schema/core.schema
include /etc/ldap/schema/cosine.schema
include /etc/ldap/schema/inetorgperson.schema
pidfile $run/slapd.pid
modulepath /usr/lib/ldap
moduleload back_mdb
allow bind_anon_dn update_anon
database mdb
suffix "$base"
directory $run/data
access to * by * write
CONF
slapd -f "$run/slapd.conf" -h "$url" || exit 1
for i in $(seq 50); do ldapsearch -x -H "$url" -b "" -s base >/dev/null 2>&1 && break; sleep 0.2; done
answers || ldapadd -x -H "$url" >/dev/null <<LDIF
dn: $base
objectClass: dcObject
objectClass: organization
dc: exemple
o: exemple
LDIF
answers
